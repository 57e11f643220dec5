Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PadForm))
        Me.Editor = New WinOnly.ExRichTextBox
        Me._contextMenuRtf = New System.Windows.Forms.ContextMenu
        Me._menuRtfUndo = New System.Windows.Forms.MenuItem
        Me._menuRtfSeparator = New System.Windows.Forms.MenuItem
        Me._menuRtfCut = New System.Windows.Forms.MenuItem
        Me._menuRtfCopy = New System.Windows.Forms.MenuItem
        Me._menuRtfPaste = New System.Windows.Forms.MenuItem
        Me._menuRtfDelete = New System.Windows.Forms.MenuItem
        Me._menuRtfSeparatorTwo = New System.Windows.Forms.MenuItem
        Me._menuRtfFont = New System.Windows.Forms.MenuItem
        Me._menuRtfBullets = New System.Windows.Forms.MenuItem
        Me._menuRtfImportRtf = New System.Windows.Forms.MenuItem
        Me._menuRtfInsertGraphics = New System.Windows.Forms.MenuItem
        Me._menuRtfSelectAll = New System.Windows.Forms.MenuItem
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.AddGroupContextMenu = New System.Windows.Forms.ContextMenu
        Me.AddItemMenu = New System.Windows.Forms.MenuItem
        Me._menuItemTemplate = New System.Windows.Forms.MenuItem
        Me._menuItemRename = New System.Windows.Forms.MenuItem
        Me._menuItemDelete = New System.Windows.Forms.MenuItem
        Me._menuItemDeleteBranches = New System.Windows.Forms.MenuItem
        Me._menuItemMoveToRoot = New System.Windows.Forms.MenuItem
        Me._menuItemSeparator = New System.Windows.Forms.MenuItem
        Me._menuItemMoveBranchTop = New System.Windows.Forms.MenuItem
        Me._menuItemMoveBranchUp = New System.Windows.Forms.MenuItem
        Me._menuItemMoveBranchDown = New System.Windows.Forms.MenuItem
        Me._menuItemMoveBranchBottom = New System.Windows.Forms.MenuItem
        Me._menuItemSeparatorTwo = New System.Windows.Forms.MenuItem
        Me._menuItemAddBookmark = New System.Windows.Forms.MenuItem
        Me._menuItemSetAsStartup = New System.Windows.Forms.MenuItem
        Me._menuItemSeparatorThree = New System.Windows.Forms.MenuItem
        Me._menuItemProperties = New System.Windows.Forms.MenuItem
        Me.FontChooser = New System.Windows.Forms.FontDialog
        Me.MenuBar = New System.Windows.Forms.MainMenu
        Me._menuFile = New System.Windows.Forms.MenuItem
        Me._menuFileNewRoot = New System.Windows.Forms.MenuItem
        Me._menuFileNewBranch = New System.Windows.Forms.MenuItem
        Me._menuFileSeparatorTwo = New System.Windows.Forms.MenuItem
        Me._menuFileImport = New System.Windows.Forms.MenuItem
        Me._menuFileImportRtf = New System.Windows.Forms.MenuItem
        Me.FileImportTxt = New System.Windows.Forms.MenuItem
        Me._menuFileImportWizard = New System.Windows.Forms.MenuItem
        Me._menuFileExport = New System.Windows.Forms.MenuItem
        Me.FileExportTempRtfData = New System.Windows.Forms.MenuItem
        Me._menuFileExportTempData = New System.Windows.Forms.MenuItem
        Me.FileExportTempDataXml = New System.Windows.Forms.MenuItem
        Me._menuFileExportRtf = New System.Windows.Forms.MenuItem
        Me.FileExportTxt = New System.Windows.Forms.MenuItem
        Me._menuFileExportWizard = New System.Windows.Forms.MenuItem
        Me._menuFileSeparatorThree = New System.Windows.Forms.MenuItem
        Me._menuFilePageSetup = New System.Windows.Forms.MenuItem
        Me._menuFilePrint = New System.Windows.Forms.MenuItem
        Me._menuFileSelectivePrint = New System.Windows.Forms.MenuItem
        Me._menuFileSeparator = New System.Windows.Forms.MenuItem
        Me._menuFileExit = New System.Windows.Forms.MenuItem
        Me._menuEdit = New System.Windows.Forms.MenuItem
        Me._menuEditUndo = New System.Windows.Forms.MenuItem
        Me._menuEditRedo = New System.Windows.Forms.MenuItem
        Me._menuEditSeparatorTwo = New System.Windows.Forms.MenuItem
        Me._menuEditCut = New System.Windows.Forms.MenuItem
        Me._menuEditCopy = New System.Windows.Forms.MenuItem
        Me._menuEditPaste = New System.Windows.Forms.MenuItem
        Me._menuEditDelete = New System.Windows.Forms.MenuItem
        Me._menuEditSeparator = New System.Windows.Forms.MenuItem
        Me._menuEditSelectAll = New System.Windows.Forms.MenuItem
        Me._menuEditSeparatorThree = New System.Windows.Forms.MenuItem
        Me._menuEditFindReplace = New System.Windows.Forms.MenuItem
        Me._menuEditFindTopic = New System.Windows.Forms.MenuItem
        Me._menuEditFindTemplateTopic = New System.Windows.Forms.MenuItem
        Me._menuView = New System.Windows.Forms.MenuItem
        Me._menuViewToolbars = New System.Windows.Forms.MenuItem
        Me._menuViewToolbar1 = New System.Windows.Forms.MenuItem
        Me._menuViewToolbar2 = New System.Windows.Forms.MenuItem
        Me._menuViewToolbar3 = New System.Windows.Forms.MenuItem
        Me._menuViewToolbar4 = New System.Windows.Forms.MenuItem
        Me._menuViewToolbarsSeparator = New System.Windows.Forms.MenuItem
        Me._menuViewToolbarReset = New System.Windows.Forms.MenuItem
        Me._menuViewSeparator = New System.Windows.Forms.MenuItem
        Me._menuViewWordWrap = New System.Windows.Forms.MenuItem
        Me._menuViewSeparatorTwo = New System.Windows.Forms.MenuItem
        Me.ViewAlwaysOnTop = New System.Windows.Forms.MenuItem
        Me._menuInsert = New System.Windows.Forms.MenuItem
        Me.InsertDateTime = New System.Windows.Forms.MenuItem
        Me.InsertSymbol = New System.Windows.Forms.MenuItem
        Me._menuInsertSeparator = New System.Windows.Forms.MenuItem
        Me.InsertBullets = New System.Windows.Forms.MenuItem
        Me.InsertGraphics = New System.Windows.Forms.MenuItem
        Me._menuInsertSeparatorTwo = New System.Windows.Forms.MenuItem
        Me.InsertLinkToFile = New System.Windows.Forms.MenuItem
        Me.InsertQuickLink = New System.Windows.Forms.MenuItem
        Me.InsertHyperlink = New System.Windows.Forms.MenuItem
        Me._menuFormat = New System.Windows.Forms.MenuItem
        Me.FormatFont = New System.Windows.Forms.MenuItem
        Me._menuFormatSeparator = New System.Windows.Forms.MenuItem
        Me.FormatChangeCase = New System.Windows.Forms.MenuItem
        Me.FormatChangeCaseUpper = New System.Windows.Forms.MenuItem
        Me.FormatChangeCaseLower = New System.Windows.Forms.MenuItem
        Me.FormatChangeCaseProper = New System.Windows.Forms.MenuItem
        Me.FormatChangeCaseToggle = New System.Windows.Forms.MenuItem
        Me.FormatBackground = New System.Windows.Forms.MenuItem
        Me._menuBookmarks = New System.Windows.Forms.MenuItem
        Me._menuTemplates = New System.Windows.Forms.MenuItem
        Me._menuTemplatesSelect = New System.Windows.Forms.MenuItem
        Me._menuTemplatesOrganise = New System.Windows.Forms.MenuItem
        Me._menuTemplatesRapidEntry = New System.Windows.Forms.MenuItem
        Me._menuTemplateToRtf = New System.Windows.Forms.MenuItem
        Me._menuTemplateTextSize = New System.Windows.Forms.MenuItem
        Me._menuTemplateTextSizeLarger = New System.Windows.Forms.MenuItem
        Me._menuTemplateTextSizeSmaller = New System.Windows.Forms.MenuItem
        Me._menuTemplatesSeparator = New System.Windows.Forms.MenuItem
        Me._menuTools = New System.Windows.Forms.MenuItem
        Me._menuToolsSpelling = New System.Windows.Forms.MenuItem
        Me._menuToolsSeparatorTwo = New System.Windows.Forms.MenuItem
        Me._menuToolsRefresh = New System.Windows.Forms.MenuItem
        Me._menuToolsExpandAll = New System.Windows.Forms.MenuItem
        Me._menuToolsCollapseAll = New System.Windows.Forms.MenuItem
        Me._menuToolsSeparator = New System.Windows.Forms.MenuItem
        Me._menuToolsOptions = New System.Windows.Forms.MenuItem
        Me._menuHelp = New System.Windows.Forms.MenuItem
        Me._menuHelpTopics = New System.Windows.Forms.MenuItem
        Me._menuHelpGettingStarted = New System.Windows.Forms.MenuItem
        Me._menuHelpSeparatorTwo = New System.Windows.Forms.MenuItem
        Me._menuHelpStartup = New System.Windows.Forms.MenuItem
        Me._menuHelpCheckForUpdates = New System.Windows.Forms.MenuItem
        Me._menuHelpInstallPack = New System.Windows.Forms.MenuItem
        Me._menuHelpSupport = New System.Windows.Forms.MenuItem
        Me._menuHelpSeparator = New System.Windows.Forms.MenuItem
        Me._menuHelpBuy = New System.Windows.Forms.MenuItem
        Me._menuHelpTipOfDay = New System.Windows.Forms.MenuItem
        Me._menuHelpSubscribe = New System.Windows.Forms.MenuItem
        Me._menuHelpEnterCode = New System.Windows.Forms.MenuItem
        Me._menuHelpSeparatorThree = New System.Windows.Forms.MenuItem
        Me._menuHelpLicense = New System.Windows.Forms.MenuItem
        Me._menuHelpAbout = New System.Windows.Forms.MenuItem
        Me._menuBookmarksAdd = New System.Windows.Forms.MenuItem
        Me._menuBookmarksRemove = New System.Windows.Forms.MenuItem
        Me._menuBookmarksSeparator = New System.Windows.Forms.MenuItem
        Me._printDialog = New System.Windows.Forms.PrintDialog
        Me.PaneSplitter = New System.Windows.Forms.Splitter
        Me._timer = New System.Windows.Forms.Timer(Me.components)
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me._secondaryEditor = New WinOnly.ExRichTextBox
        Me.StatusBarControl = New AppBasic.ProgressStatusBar
        Me._systemStatusPanel = New System.Windows.Forms.StatusBarPanel
        Me.BrowserHost = New WinOnly.WebOCHostCtrl
        Me._fieldLineTextBox = New System.Windows.Forms.TextBox
        Me.FontFamilyComboBox = New System.Windows.Forms.ComboBox
        Me.FontSizeComboBox = New System.Windows.Forms.ComboBox
        Me.ToolCoolbar = New AppBasic.Coolbar
        Me._searchComboBox = New System.Windows.Forms.ComboBox
        Me._contextMenuNodeDrag = New System.Windows.Forms.ContextMenu
        Me._menuNodeCopyHere = New System.Windows.Forms.MenuItem
        Me._menuNodeMoveHere = New System.Windows.Forms.MenuItem
        Me._menuNodeLinkHere = New System.Windows.Forms.MenuItem
        Me._menuNodeSeparatorTwo = New System.Windows.Forms.MenuItem
        Me._menuCopyBranchHere = New System.Windows.Forms.MenuItem
        Me._menuMoveBranchHere = New System.Windows.Forms.MenuItem
        Me._menuLinkBranchHere = New System.Windows.Forms.MenuItem
        Me._menuNodeSeparator = New System.Windows.Forms.MenuItem
        Me._menuNodeCancel = New System.Windows.Forms.MenuItem
        Me.FileOpenDialog = New System.Windows.Forms.OpenFileDialog
        Me._toolBarNewBranch = New System.Windows.Forms.ToolBarButton
        Me._toolBarRedo = New System.Windows.Forms.ToolBarButton
        Me._contextMenuHtml = New System.Windows.Forms.ContextMenu
        Me._menuHtmlView = New System.Windows.Forms.MenuItem
        Me._menuHtmlPrint = New System.Windows.Forms.MenuItem
        Me.ColorPickerDialog = New System.Windows.Forms.ColorDialog
        Me._contextMenuHighlight = New System.Windows.Forms.ContextMenu
        Me._enhancedMenu = New WinOnly.EnhancedMenu(Me.components)
        CType(Me._systemStatusPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Editor
        '
        Me.Editor.AcceptsTab = True
        Me.Editor.AccessibleDescription = CType(resources.GetObject("RichTextBox1.AccessibleDescription"), String)
        Me.Editor.AccessibleName = CType(resources.GetObject("RichTextBox1.AccessibleName"), String)
        Me.Editor.AllowDrop = True
        Me.Editor.Anchor = CType(resources.GetObject("RichTextBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Editor.AutoSize = CType(resources.GetObject("RichTextBox1.AutoSize"), Boolean)
        Me.Editor.AutoWordSelection = True
        Me.Editor.BackgroundImage = CType(resources.GetObject("RichTextBox1.BackgroundImage"), System.Drawing.Image)
        Me.Editor.BulletIndent = CType(resources.GetObject("RichTextBox1.BulletIndent"), Integer)
        Me.Editor.ContextMenu = Me._contextMenuRtf
        Me.Editor.Dock = CType(resources.GetObject("RichTextBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.Editor.Enabled = CType(resources.GetObject("RichTextBox1.Enabled"), Boolean)
        Me.Editor.Font = CType(resources.GetObject("RichTextBox1.Font"), System.Drawing.Font)
        Me.Editor.ImeMode = CType(resources.GetObject("RichTextBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Editor.Location = CType(resources.GetObject("RichTextBox1.Location"), System.Drawing.Point)
        Me.Editor.MaxLength = CType(resources.GetObject("RichTextBox1.MaxLength"), Integer)
        Me.Editor.Multiline = CType(resources.GetObject("RichTextBox1.Multiline"), Boolean)
        Me.Editor.Name = "RichTextBox1"
        Me.Editor.ReadOnly = True
        Me.Editor.RightMargin = CType(resources.GetObject("RichTextBox1.RightMargin"), Integer)
        Me.Editor.RightToLeft = CType(resources.GetObject("RichTextBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Editor.ScrollBars = CType(resources.GetObject("RichTextBox1.ScrollBars"), System.Windows.Forms.RichTextBoxScrollBars)
        Me.Editor.Size = CType(resources.GetObject("RichTextBox1.Size"), System.Drawing.Size)
        Me.Editor.TabIndex = CType(resources.GetObject("RichTextBox1.TabIndex"), Integer)
        Me.Editor.Text = resources.GetString("RichTextBox1.Text")
        Me.HintToolTip.SetToolTip(Me.Editor, resources.GetString("RichTextBox1.ToolTip"))
        Me.Editor.Visible = CType(resources.GetObject("RichTextBox1.Visible"), Boolean)
        Me.Editor.WordWrap = CType(resources.GetObject("RichTextBox1.WordWrap"), Boolean)
        Me.Editor.ZoomFactor = CType(resources.GetObject("RichTextBox1.ZoomFactor"), Single)
        '
        '_contextMenuRtf
        '
        Me._contextMenuRtf.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuRtfUndo, Me._menuRtfSeparator, Me._menuRtfCut, Me._menuRtfCopy, Me._menuRtfPaste, Me._menuRtfDelete, Me._menuRtfSeparatorTwo, Me._menuRtfFont, Me._menuRtfBullets, Me._menuRtfImportRtf, Me._menuRtfInsertGraphics, Me._menuRtfSelectAll})
        Me._contextMenuRtf.RightToLeft = CType(resources.GetObject("ContextMenuRTFRightClick.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        '_menuRtfUndo
        '
        Me._menuRtfUndo.Enabled = CType(resources.GetObject("mnuRTFUndo.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfUndo, -1)
        Me._menuRtfUndo.Index = 0
        Me._menuRtfUndo.OwnerDraw = True
        Me._menuRtfUndo.Shortcut = CType(resources.GetObject("mnuRTFUndo.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfUndo.ShowShortcut = CType(resources.GetObject("mnuRTFUndo.ShowShortcut"), Boolean)
        Me._menuRtfUndo.Text = resources.GetString("mnuRTFUndo.Text")
        Me._menuRtfUndo.Visible = CType(resources.GetObject("mnuRTFUndo.Visible"), Boolean)
        '
        '_menuRtfSeparator
        '
        Me._menuRtfSeparator.Enabled = CType(resources.GetObject("MenuItem2.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfSeparator, -1)
        Me._menuRtfSeparator.Index = 1
        Me._menuRtfSeparator.OwnerDraw = True
        Me._menuRtfSeparator.Shortcut = CType(resources.GetObject("MenuItem2.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfSeparator.ShowShortcut = CType(resources.GetObject("MenuItem2.ShowShortcut"), Boolean)
        Me._menuRtfSeparator.Text = resources.GetString("MenuItem2.Text")
        Me._menuRtfSeparator.Visible = CType(resources.GetObject("MenuItem2.Visible"), Boolean)
        '
        '_menuRtfCut
        '
        Me._menuRtfCut.Enabled = CType(resources.GetObject("mnuRTFCut.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfCut, -1)
        Me._menuRtfCut.Index = 2
        Me._menuRtfCut.OwnerDraw = True
        Me._menuRtfCut.Shortcut = CType(resources.GetObject("mnuRTFCut.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfCut.ShowShortcut = CType(resources.GetObject("mnuRTFCut.ShowShortcut"), Boolean)
        Me._menuRtfCut.Text = resources.GetString("mnuRTFCut.Text")
        Me._menuRtfCut.Visible = CType(resources.GetObject("mnuRTFCut.Visible"), Boolean)
        '
        '_menuRtfCopy
        '
        Me._menuRtfCopy.Enabled = CType(resources.GetObject("mnuRTFCopy.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfCopy, -1)
        Me._menuRtfCopy.Index = 3
        Me._menuRtfCopy.OwnerDraw = True
        Me._menuRtfCopy.Shortcut = CType(resources.GetObject("mnuRTFCopy.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfCopy.ShowShortcut = CType(resources.GetObject("mnuRTFCopy.ShowShortcut"), Boolean)
        Me._menuRtfCopy.Text = resources.GetString("mnuRTFCopy.Text")
        Me._menuRtfCopy.Visible = CType(resources.GetObject("mnuRTFCopy.Visible"), Boolean)
        '
        '_menuRtfPaste
        '
        Me._menuRtfPaste.Enabled = CType(resources.GetObject("mnuRTFPaste.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfPaste, -1)
        Me._menuRtfPaste.Index = 4
        Me._menuRtfPaste.OwnerDraw = True
        Me._menuRtfPaste.Shortcut = CType(resources.GetObject("mnuRTFPaste.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfPaste.ShowShortcut = CType(resources.GetObject("mnuRTFPaste.ShowShortcut"), Boolean)
        Me._menuRtfPaste.Text = resources.GetString("mnuRTFPaste.Text")
        Me._menuRtfPaste.Visible = CType(resources.GetObject("mnuRTFPaste.Visible"), Boolean)
        '
        '_menuRtfDelete
        '
        Me._menuRtfDelete.Enabled = CType(resources.GetObject("mnuRTFDelete.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfDelete, -1)
        Me._menuRtfDelete.Index = 5
        Me._menuRtfDelete.OwnerDraw = True
        Me._menuRtfDelete.Shortcut = CType(resources.GetObject("mnuRTFDelete.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfDelete.ShowShortcut = CType(resources.GetObject("mnuRTFDelete.ShowShortcut"), Boolean)
        Me._menuRtfDelete.Text = resources.GetString("mnuRTFDelete.Text")
        Me._menuRtfDelete.Visible = CType(resources.GetObject("mnuRTFDelete.Visible"), Boolean)
        '
        '_menuRtfSeparatorTwo
        '
        Me._menuRtfSeparatorTwo.Enabled = CType(resources.GetObject("MenuItem12.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfSeparatorTwo, -1)
        Me._menuRtfSeparatorTwo.Index = 6
        Me._menuRtfSeparatorTwo.OwnerDraw = True
        Me._menuRtfSeparatorTwo.Shortcut = CType(resources.GetObject("MenuItem12.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfSeparatorTwo.ShowShortcut = CType(resources.GetObject("MenuItem12.ShowShortcut"), Boolean)
        Me._menuRtfSeparatorTwo.Text = resources.GetString("MenuItem12.Text")
        Me._menuRtfSeparatorTwo.Visible = CType(resources.GetObject("MenuItem12.Visible"), Boolean)
        '
        '_menuRtfFont
        '
        Me._menuRtfFont.Enabled = CType(resources.GetObject("mnuRTFFont.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfFont, -1)
        Me._menuRtfFont.Index = 7
        Me._menuRtfFont.OwnerDraw = True
        Me._menuRtfFont.Shortcut = CType(resources.GetObject("mnuRTFFont.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfFont.ShowShortcut = CType(resources.GetObject("mnuRTFFont.ShowShortcut"), Boolean)
        Me._menuRtfFont.Text = resources.GetString("mnuRTFFont.Text")
        Me._menuRtfFont.Visible = CType(resources.GetObject("mnuRTFFont.Visible"), Boolean)
        '
        '_menuRtfBullets
        '
        Me._menuRtfBullets.Enabled = CType(resources.GetObject("mnuRTFBullets.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfBullets, -1)
        Me._menuRtfBullets.Index = 8
        Me._menuRtfBullets.OwnerDraw = True
        Me._menuRtfBullets.Shortcut = CType(resources.GetObject("mnuRTFBullets.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfBullets.ShowShortcut = CType(resources.GetObject("mnuRTFBullets.ShowShortcut"), Boolean)
        Me._menuRtfBullets.Text = resources.GetString("mnuRTFBullets.Text")
        Me._menuRtfBullets.Visible = CType(resources.GetObject("mnuRTFBullets.Visible"), Boolean)
        '
        '_menuRtfImportRtf
        '
        Me._menuRtfImportRtf.Enabled = CType(resources.GetObject("mnuRTFImportRTF.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfImportRtf, -1)
        Me._menuRtfImportRtf.Index = 9
        Me._menuRtfImportRtf.OwnerDraw = True
        Me._menuRtfImportRtf.Shortcut = CType(resources.GetObject("mnuRTFImportRTF.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfImportRtf.ShowShortcut = CType(resources.GetObject("mnuRTFImportRTF.ShowShortcut"), Boolean)
        Me._menuRtfImportRtf.Text = resources.GetString("mnuRTFImportRTF.Text")
        Me._menuRtfImportRtf.Visible = CType(resources.GetObject("mnuRTFImportRTF.Visible"), Boolean)
        '
        '_menuRtfInsertGraphics
        '
        Me._menuRtfInsertGraphics.Enabled = CType(resources.GetObject("mnuRTFInsertGrpahics.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfInsertGraphics, -1)
        Me._menuRtfInsertGraphics.Index = 10
        Me._menuRtfInsertGraphics.OwnerDraw = True
        Me._menuRtfInsertGraphics.Shortcut = CType(resources.GetObject("mnuRTFInsertGrpahics.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfInsertGraphics.ShowShortcut = CType(resources.GetObject("mnuRTFInsertGrpahics.ShowShortcut"), Boolean)
        Me._menuRtfInsertGraphics.Text = resources.GetString("mnuRTFInsertGrpahics.Text")
        Me._menuRtfInsertGraphics.Visible = CType(resources.GetObject("mnuRTFInsertGrpahics.Visible"), Boolean)
        '
        '_menuRtfSelectAll
        '
        Me._menuRtfSelectAll.Enabled = CType(resources.GetObject("mnuRTFSelectAll.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuRtfSelectAll, -1)
        Me._menuRtfSelectAll.Index = 11
        Me._menuRtfSelectAll.OwnerDraw = True
        Me._menuRtfSelectAll.Shortcut = CType(resources.GetObject("mnuRTFSelectAll.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuRtfSelectAll.ShowShortcut = CType(resources.GetObject("mnuRTFSelectAll.ShowShortcut"), Boolean)
        Me._menuRtfSelectAll.Text = resources.GetString("mnuRTFSelectAll.Text")
        Me._menuRtfSelectAll.Visible = CType(resources.GetObject("mnuRTFSelectAll.Visible"), Boolean)
        '
        'TreeView1
        '
        Me.TreeView1.AccessibleDescription = CType(resources.GetObject("TreeView1.AccessibleDescription"), String)
        Me.TreeView1.AccessibleName = CType(resources.GetObject("TreeView1.AccessibleName"), String)
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.Anchor = CType(resources.GetObject("TreeView1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackgroundImage = CType(resources.GetObject("TreeView1.BackgroundImage"), System.Drawing.Image)
        Me.TreeView1.ContextMenu = Me.AddGroupContextMenu
        Me.TreeView1.Dock = CType(resources.GetObject("TreeView1.Dock"), System.Windows.Forms.DockStyle)
        Me.TreeView1.Enabled = CType(resources.GetObject("TreeView1.Enabled"), Boolean)
        Me.TreeView1.Font = CType(resources.GetObject("TreeView1.Font"), System.Drawing.Font)
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = CType(resources.GetObject("TreeView1.ImageIndex"), Integer)
        Me.TreeView1.ImeMode = CType(resources.GetObject("TreeView1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TreeView1.Indent = CType(resources.GetObject("TreeView1.Indent"), Integer)
        Me.TreeView1.ItemHeight = CType(resources.GetObject("TreeView1.ItemHeight"), Integer)
        Me.TreeView1.Location = CType(resources.GetObject("TreeView1.Location"), System.Drawing.Point)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.RightToLeft = CType(resources.GetObject("TreeView1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TreeView1.SelectedImageIndex = CType(resources.GetObject("TreeView1.SelectedImageIndex"), Integer)
        Me.TreeView1.Size = CType(resources.GetObject("TreeView1.Size"), System.Drawing.Size)
        Me.TreeView1.TabIndex = CType(resources.GetObject("TreeView1.TabIndex"), Integer)
        Me.TreeView1.Text = resources.GetString("TreeView1.Text")
        Me.HintToolTip.SetToolTip(Me.TreeView1, resources.GetString("TreeView1.ToolTip"))
        Me.TreeView1.Visible = CType(resources.GetObject("TreeView1.Visible"), Boolean)
        '
        'AddGroupContextMenu
        '
        Me.AddGroupContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AddItemMenu, Me._menuItemTemplate, Me._menuItemRename, Me._menuItemDelete, Me._menuItemDeleteBranches, Me._menuItemMoveToRoot, Me._menuItemSeparator, Me._menuItemMoveBranchTop, Me._menuItemMoveBranchUp, Me._menuItemMoveBranchDown, Me._menuItemMoveBranchBottom, Me._menuItemSeparatorTwo, Me._menuItemAddBookmark, Me._menuItemSetAsStartup, Me._menuItemSeparatorThree, Me._menuItemProperties})
        Me.AddGroupContextMenu.RightToLeft = CType(resources.GetObject("ContextMenuAddGroup.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'AddItemMenu
        '
        Me.AddItemMenu.Enabled = CType(resources.GetObject("mnuItemAdd.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.AddItemMenu, -1)
        Me.AddItemMenu.Index = 0
        Me.AddItemMenu.OwnerDraw = True
        Me.AddItemMenu.Shortcut = CType(resources.GetObject("mnuItemAdd.Shortcut"), System.Windows.Forms.Shortcut)
        Me.AddItemMenu.ShowShortcut = CType(resources.GetObject("mnuItemAdd.ShowShortcut"), Boolean)
        Me.AddItemMenu.Text = resources.GetString("mnuItemAdd.Text")
        Me.AddItemMenu.Visible = CType(resources.GetObject("mnuItemAdd.Visible"), Boolean)
        '
        '_menuItemTemplate
        '
        Me._menuItemTemplate.Enabled = CType(resources.GetObject("mnuItemTemplate.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemTemplate, -1)
        Me._menuItemTemplate.Index = 1
        Me._menuItemTemplate.OwnerDraw = True
        Me._menuItemTemplate.Shortcut = CType(resources.GetObject("mnuItemTemplate.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemTemplate.ShowShortcut = CType(resources.GetObject("mnuItemTemplate.ShowShortcut"), Boolean)
        Me._menuItemTemplate.Text = resources.GetString("mnuItemTemplate.Text")
        Me._menuItemTemplate.Visible = CType(resources.GetObject("mnuItemTemplate.Visible"), Boolean)
        '
        '_menuItemRename
        '
        Me._menuItemRename.Enabled = CType(resources.GetObject("mnuItemRename.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemRename, -1)
        Me._menuItemRename.Index = 2
        Me._menuItemRename.OwnerDraw = True
        Me._menuItemRename.Shortcut = CType(resources.GetObject("mnuItemRename.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemRename.ShowShortcut = CType(resources.GetObject("mnuItemRename.ShowShortcut"), Boolean)
        Me._menuItemRename.Text = resources.GetString("mnuItemRename.Text")
        Me._menuItemRename.Visible = CType(resources.GetObject("mnuItemRename.Visible"), Boolean)
        '
        '_menuItemDelete
        '
        Me._menuItemDelete.Enabled = CType(resources.GetObject("mnuItemDelete.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemDelete, -1)
        Me._menuItemDelete.Index = 3
        Me._menuItemDelete.OwnerDraw = True
        Me._menuItemDelete.Shortcut = CType(resources.GetObject("mnuItemDelete.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemDelete.ShowShortcut = CType(resources.GetObject("mnuItemDelete.ShowShortcut"), Boolean)
        Me._menuItemDelete.Text = resources.GetString("mnuItemDelete.Text")
        Me._menuItemDelete.Visible = CType(resources.GetObject("mnuItemDelete.Visible"), Boolean)
        '
        '_menuItemDeleteBranches
        '
        Me._menuItemDeleteBranches.Enabled = CType(resources.GetObject("mnuItemDeleteBranches.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemDeleteBranches, -1)
        Me._menuItemDeleteBranches.Index = 4
        Me._menuItemDeleteBranches.OwnerDraw = True
        Me._menuItemDeleteBranches.Shortcut = CType(resources.GetObject("mnuItemDeleteBranches.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemDeleteBranches.ShowShortcut = CType(resources.GetObject("mnuItemDeleteBranches.ShowShortcut"), Boolean)
        Me._menuItemDeleteBranches.Text = resources.GetString("mnuItemDeleteBranches.Text")
        Me._menuItemDeleteBranches.Visible = CType(resources.GetObject("mnuItemDeleteBranches.Visible"), Boolean)
        '
        '_menuItemMoveToRoot
        '
        Me._menuItemMoveToRoot.Enabled = CType(resources.GetObject("mnuItemMoveToRoot.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemMoveToRoot, -1)
        Me._menuItemMoveToRoot.Index = 5
        Me._menuItemMoveToRoot.OwnerDraw = True
        Me._menuItemMoveToRoot.Shortcut = CType(resources.GetObject("mnuItemMoveToRoot.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemMoveToRoot.ShowShortcut = CType(resources.GetObject("mnuItemMoveToRoot.ShowShortcut"), Boolean)
        Me._menuItemMoveToRoot.Text = resources.GetString("mnuItemMoveToRoot.Text")
        Me._menuItemMoveToRoot.Visible = CType(resources.GetObject("mnuItemMoveToRoot.Visible"), Boolean)
        '
        '_menuItemSeparator
        '
        Me._menuItemSeparator.Enabled = CType(resources.GetObject("MenuItem10.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemSeparator, -1)
        Me._menuItemSeparator.Index = 6
        Me._menuItemSeparator.OwnerDraw = True
        Me._menuItemSeparator.Shortcut = CType(resources.GetObject("MenuItem10.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemSeparator.ShowShortcut = CType(resources.GetObject("MenuItem10.ShowShortcut"), Boolean)
        Me._menuItemSeparator.Text = resources.GetString("MenuItem10.Text")
        Me._menuItemSeparator.Visible = CType(resources.GetObject("MenuItem10.Visible"), Boolean)
        '
        '_menuItemMoveBranchTop
        '
        Me._menuItemMoveBranchTop.Enabled = CType(resources.GetObject("mnuItemMoveBranchTop.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemMoveBranchTop, -1)
        Me._menuItemMoveBranchTop.Index = 7
        Me._menuItemMoveBranchTop.OwnerDraw = True
        Me._menuItemMoveBranchTop.Shortcut = CType(resources.GetObject("mnuItemMoveBranchTop.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemMoveBranchTop.ShowShortcut = CType(resources.GetObject("mnuItemMoveBranchTop.ShowShortcut"), Boolean)
        Me._menuItemMoveBranchTop.Text = resources.GetString("mnuItemMoveBranchTop.Text")
        Me._menuItemMoveBranchTop.Visible = CType(resources.GetObject("mnuItemMoveBranchTop.Visible"), Boolean)
        '
        '_menuItemMoveBranchUp
        '
        Me._menuItemMoveBranchUp.Enabled = CType(resources.GetObject("mnuItemMoveBranchUp.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemMoveBranchUp, -1)
        Me._menuItemMoveBranchUp.Index = 8
        Me._menuItemMoveBranchUp.OwnerDraw = True
        Me._menuItemMoveBranchUp.Shortcut = CType(resources.GetObject("mnuItemMoveBranchUp.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemMoveBranchUp.ShowShortcut = CType(resources.GetObject("mnuItemMoveBranchUp.ShowShortcut"), Boolean)
        Me._menuItemMoveBranchUp.Text = resources.GetString("mnuItemMoveBranchUp.Text")
        Me._menuItemMoveBranchUp.Visible = CType(resources.GetObject("mnuItemMoveBranchUp.Visible"), Boolean)
        '
        '_menuItemMoveBranchDown
        '
        Me._menuItemMoveBranchDown.Enabled = CType(resources.GetObject("mnuItemMoveBranchDown.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemMoveBranchDown, -1)
        Me._menuItemMoveBranchDown.Index = 9
        Me._menuItemMoveBranchDown.OwnerDraw = True
        Me._menuItemMoveBranchDown.Shortcut = CType(resources.GetObject("mnuItemMoveBranchDown.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemMoveBranchDown.ShowShortcut = CType(resources.GetObject("mnuItemMoveBranchDown.ShowShortcut"), Boolean)
        Me._menuItemMoveBranchDown.Text = resources.GetString("mnuItemMoveBranchDown.Text")
        Me._menuItemMoveBranchDown.Visible = CType(resources.GetObject("mnuItemMoveBranchDown.Visible"), Boolean)
        '
        '_menuItemMoveBranchBottom
        '
        Me._menuItemMoveBranchBottom.Enabled = CType(resources.GetObject("mnuItemMoveBranchBottom.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemMoveBranchBottom, -1)
        Me._menuItemMoveBranchBottom.Index = 10
        Me._menuItemMoveBranchBottom.OwnerDraw = True
        Me._menuItemMoveBranchBottom.Shortcut = CType(resources.GetObject("mnuItemMoveBranchBottom.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemMoveBranchBottom.ShowShortcut = CType(resources.GetObject("mnuItemMoveBranchBottom.ShowShortcut"), Boolean)
        Me._menuItemMoveBranchBottom.Text = resources.GetString("mnuItemMoveBranchBottom.Text")
        Me._menuItemMoveBranchBottom.Visible = CType(resources.GetObject("mnuItemMoveBranchBottom.Visible"), Boolean)
        '
        '_menuItemSeparatorTwo
        '
        Me._menuItemSeparatorTwo.Enabled = CType(resources.GetObject("MenuItem22.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemSeparatorTwo, -1)
        Me._menuItemSeparatorTwo.Index = 11
        Me._menuItemSeparatorTwo.OwnerDraw = True
        Me._menuItemSeparatorTwo.Shortcut = CType(resources.GetObject("MenuItem22.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemSeparatorTwo.ShowShortcut = CType(resources.GetObject("MenuItem22.ShowShortcut"), Boolean)
        Me._menuItemSeparatorTwo.Text = resources.GetString("MenuItem22.Text")
        Me._menuItemSeparatorTwo.Visible = CType(resources.GetObject("MenuItem22.Visible"), Boolean)
        '
        '_menuItemAddBookmark
        '
        Me._menuItemAddBookmark.Enabled = CType(resources.GetObject("mnuItemAddBookmark.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemAddBookmark, -1)
        Me._menuItemAddBookmark.Index = 12
        Me._menuItemAddBookmark.OwnerDraw = True
        Me._menuItemAddBookmark.Shortcut = CType(resources.GetObject("mnuItemAddBookmark.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemAddBookmark.ShowShortcut = CType(resources.GetObject("mnuItemAddBookmark.ShowShortcut"), Boolean)
        Me._menuItemAddBookmark.Text = resources.GetString("mnuItemAddBookmark.Text")
        Me._menuItemAddBookmark.Visible = CType(resources.GetObject("mnuItemAddBookmark.Visible"), Boolean)
        '
        '_menuItemSetAsStartup
        '
        Me._menuItemSetAsStartup.Enabled = CType(resources.GetObject("mnuItemSetAsStartup.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemSetAsStartup, -1)
        Me._menuItemSetAsStartup.Index = 13
        Me._menuItemSetAsStartup.OwnerDraw = True
        Me._menuItemSetAsStartup.Shortcut = CType(resources.GetObject("mnuItemSetAsStartup.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemSetAsStartup.ShowShortcut = CType(resources.GetObject("mnuItemSetAsStartup.ShowShortcut"), Boolean)
        Me._menuItemSetAsStartup.Text = resources.GetString("mnuItemSetAsStartup.Text")
        Me._menuItemSetAsStartup.Visible = CType(resources.GetObject("mnuItemSetAsStartup.Visible"), Boolean)
        '
        '_menuItemSeparatorThree
        '
        Me._menuItemSeparatorThree.Enabled = CType(resources.GetObject("MenuItem18.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemSeparatorThree, -1)
        Me._menuItemSeparatorThree.Index = 14
        Me._menuItemSeparatorThree.OwnerDraw = True
        Me._menuItemSeparatorThree.Shortcut = CType(resources.GetObject("MenuItem18.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemSeparatorThree.ShowShortcut = CType(resources.GetObject("MenuItem18.ShowShortcut"), Boolean)
        Me._menuItemSeparatorThree.Text = resources.GetString("MenuItem18.Text")
        Me._menuItemSeparatorThree.Visible = CType(resources.GetObject("MenuItem18.Visible"), Boolean)
        '
        '_menuItemProperties
        '
        Me._menuItemProperties.Enabled = CType(resources.GetObject("mnuItemProperties.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuItemProperties, -1)
        Me._menuItemProperties.Index = 15
        Me._menuItemProperties.OwnerDraw = True
        Me._menuItemProperties.Shortcut = CType(resources.GetObject("mnuItemProperties.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuItemProperties.ShowShortcut = CType(resources.GetObject("mnuItemProperties.ShowShortcut"), Boolean)
        Me._menuItemProperties.Text = resources.GetString("mnuItemProperties.Text")
        Me._menuItemProperties.Visible = CType(resources.GetObject("mnuItemProperties.Visible"), Boolean)
        '
        'MenuBar
        '
        Me.MenuBar.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuFile, Me._menuEdit, Me._menuView, Me._menuInsert, Me._menuFormat, Me._menuBookmarks, Me._menuTemplates, Me._menuTools, Me._menuHelp})
        Me.MenuBar.RightToLeft = CType(resources.GetObject("MainMenu1.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        '_menuFile
        '
        Me._menuFile.Enabled = CType(resources.GetObject("mnuFile.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFile, -1)
        Me._menuFile.Index = 0
        Me._menuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuFileNewRoot, Me._menuFileNewBranch, Me._menuFileSeparatorTwo, Me._menuFileImport, Me._menuFileExport, Me._menuFileSeparatorThree, Me._menuFilePageSetup, Me._menuFilePrint, Me._menuFileSelectivePrint, Me._menuFileSeparator, Me._menuFileExit})
        Me._menuFile.OwnerDraw = True
        Me._menuFile.Shortcut = CType(resources.GetObject("mnuFile.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFile.ShowShortcut = CType(resources.GetObject("mnuFile.ShowShortcut"), Boolean)
        Me._menuFile.Text = resources.GetString("mnuFile.Text")
        Me._menuFile.Visible = CType(resources.GetObject("mnuFile.Visible"), Boolean)
        '
        '_menuFileNewRoot
        '
        Me._menuFileNewRoot.Enabled = CType(resources.GetObject("mnuFileNewRoot.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileNewRoot, -1)
        Me._menuFileNewRoot.Index = 0
        Me._menuFileNewRoot.OwnerDraw = True
        Me._menuFileNewRoot.Shortcut = CType(resources.GetObject("mnuFileNewRoot.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileNewRoot.ShowShortcut = CType(resources.GetObject("mnuFileNewRoot.ShowShortcut"), Boolean)
        Me._menuFileNewRoot.Text = resources.GetString("mnuFileNewRoot.Text")
        Me._menuFileNewRoot.Visible = CType(resources.GetObject("mnuFileNewRoot.Visible"), Boolean)
        '
        '_menuFileNewBranch
        '
        Me._menuFileNewBranch.Enabled = CType(resources.GetObject("mnuFileNewBranch.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileNewBranch, -1)
        Me._menuFileNewBranch.Index = 1
        Me._menuFileNewBranch.OwnerDraw = True
        Me._menuFileNewBranch.Shortcut = CType(resources.GetObject("mnuFileNewBranch.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileNewBranch.ShowShortcut = CType(resources.GetObject("mnuFileNewBranch.ShowShortcut"), Boolean)
        Me._menuFileNewBranch.Text = resources.GetString("mnuFileNewBranch.Text")
        Me._menuFileNewBranch.Visible = CType(resources.GetObject("mnuFileNewBranch.Visible"), Boolean)
        '
        '_menuFileSeparatorTwo
        '
        Me._menuFileSeparatorTwo.Enabled = CType(resources.GetObject("MenuItem5.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileSeparatorTwo, -1)
        Me._menuFileSeparatorTwo.Index = 2
        Me._menuFileSeparatorTwo.OwnerDraw = True
        Me._menuFileSeparatorTwo.Shortcut = CType(resources.GetObject("MenuItem5.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileSeparatorTwo.ShowShortcut = CType(resources.GetObject("MenuItem5.ShowShortcut"), Boolean)
        Me._menuFileSeparatorTwo.Text = resources.GetString("MenuItem5.Text")
        Me._menuFileSeparatorTwo.Visible = CType(resources.GetObject("MenuItem5.Visible"), Boolean)
        '
        '_menuFileImport
        '
        Me._menuFileImport.Enabled = CType(resources.GetObject("mnuFileImport.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileImport, -1)
        Me._menuFileImport.Index = 3
        Me._menuFileImport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuFileImportRtf, Me.FileImportTxt, Me._menuFileImportWizard})
        Me._menuFileImport.OwnerDraw = True
        Me._menuFileImport.Shortcut = CType(resources.GetObject("mnuFileImport.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileImport.ShowShortcut = CType(resources.GetObject("mnuFileImport.ShowShortcut"), Boolean)
        Me._menuFileImport.Text = resources.GetString("mnuFileImport.Text")
        Me._menuFileImport.Visible = CType(resources.GetObject("mnuFileImport.Visible"), Boolean)
        '
        '_menuFileImportRtf
        '
        Me._menuFileImportRtf.Enabled = CType(resources.GetObject("mnuFileImportRTF.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileImportRtf, -1)
        Me._menuFileImportRtf.Index = 0
        Me._menuFileImportRtf.OwnerDraw = True
        Me._menuFileImportRtf.Shortcut = CType(resources.GetObject("mnuFileImportRTF.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileImportRtf.ShowShortcut = CType(resources.GetObject("mnuFileImportRTF.ShowShortcut"), Boolean)
        Me._menuFileImportRtf.Text = resources.GetString("mnuFileImportRTF.Text")
        Me._menuFileImportRtf.Visible = CType(resources.GetObject("mnuFileImportRTF.Visible"), Boolean)
        '
        'FileImportTxt
        '
        Me.FileImportTxt.Enabled = CType(resources.GetObject("mnuFileImportTXT.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FileImportTxt, -1)
        Me.FileImportTxt.Index = 1
        Me.FileImportTxt.OwnerDraw = True
        Me.FileImportTxt.Shortcut = CType(resources.GetObject("mnuFileImportTXT.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileImportTxt.ShowShortcut = CType(resources.GetObject("mnuFileImportTXT.ShowShortcut"), Boolean)
        Me.FileImportTxt.Text = resources.GetString("mnuFileImportTXT.Text")
        Me.FileImportTxt.Visible = CType(resources.GetObject("mnuFileImportTXT.Visible"), Boolean)
        '
        '_menuFileImportWizard
        '
        Me._menuFileImportWizard.Enabled = CType(resources.GetObject("mnuFileImportWizard.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileImportWizard, -1)
        Me._menuFileImportWizard.Index = 2
        Me._menuFileImportWizard.OwnerDraw = True
        Me._menuFileImportWizard.Shortcut = CType(resources.GetObject("mnuFileImportWizard.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileImportWizard.ShowShortcut = CType(resources.GetObject("mnuFileImportWizard.ShowShortcut"), Boolean)
        Me._menuFileImportWizard.Text = resources.GetString("mnuFileImportWizard.Text")
        Me._menuFileImportWizard.Visible = CType(resources.GetObject("mnuFileImportWizard.Visible"), Boolean)
        '
        '_menuFileExport
        '
        Me._menuFileExport.Enabled = CType(resources.GetObject("mnuFileExport.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileExport, -1)
        Me._menuFileExport.Index = 4
        Me._menuFileExport.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileExportTempRtfData, Me._menuFileExportTempData, Me.FileExportTempDataXml, Me._menuFileExportRtf, Me.FileExportTxt, Me._menuFileExportWizard})
        Me._menuFileExport.OwnerDraw = True
        Me._menuFileExport.Shortcut = CType(resources.GetObject("mnuFileExport.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileExport.ShowShortcut = CType(resources.GetObject("mnuFileExport.ShowShortcut"), Boolean)
        Me._menuFileExport.Text = resources.GetString("mnuFileExport.Text")
        Me._menuFileExport.Visible = CType(resources.GetObject("mnuFileExport.Visible"), Boolean)
        '
        'FileExportTempRtfData
        '
        Me.FileExportTempRtfData.Enabled = CType(resources.GetObject("mnuFileExportTempNRtfData.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FileExportTempRtfData, -1)
        Me.FileExportTempRtfData.Index = 0
        Me.FileExportTempRtfData.OwnerDraw = True
        Me.FileExportTempRtfData.Shortcut = CType(resources.GetObject("mnuFileExportTempNRtfData.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileExportTempRtfData.ShowShortcut = CType(resources.GetObject("mnuFileExportTempNRtfData.ShowShortcut"), Boolean)
        Me.FileExportTempRtfData.Text = resources.GetString("mnuFileExportTempNRtfData.Text")
        Me.FileExportTempRtfData.Visible = CType(resources.GetObject("mnuFileExportTempNRtfData.Visible"), Boolean)
        '
        '_menuFileExportTempData
        '
        Me._menuFileExportTempData.Enabled = CType(resources.GetObject("mnuFileExportTempData.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileExportTempData, -1)
        Me._menuFileExportTempData.Index = 1
        Me._menuFileExportTempData.OwnerDraw = True
        Me._menuFileExportTempData.Shortcut = CType(resources.GetObject("mnuFileExportTempData.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileExportTempData.ShowShortcut = CType(resources.GetObject("mnuFileExportTempData.ShowShortcut"), Boolean)
        Me._menuFileExportTempData.Text = resources.GetString("mnuFileExportTempData.Text")
        Me._menuFileExportTempData.Visible = CType(resources.GetObject("mnuFileExportTempData.Visible"), Boolean)
        '
        'FileExportTempDataXml
        '
        Me.FileExportTempDataXml.Enabled = CType(resources.GetObject("mnuFileExportTempDataXML.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FileExportTempDataXml, -1)
        Me.FileExportTempDataXml.Index = 2
        Me.FileExportTempDataXml.OwnerDraw = True
        Me.FileExportTempDataXml.Shortcut = CType(resources.GetObject("mnuFileExportTempDataXML.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileExportTempDataXml.ShowShortcut = CType(resources.GetObject("mnuFileExportTempDataXML.ShowShortcut"), Boolean)
        Me.FileExportTempDataXml.Text = resources.GetString("mnuFileExportTempDataXML.Text")
        Me.FileExportTempDataXml.Visible = CType(resources.GetObject("mnuFileExportTempDataXML.Visible"), Boolean)
        '
        '_menuFileExportRtf
        '
        Me._menuFileExportRtf.Enabled = CType(resources.GetObject("mnuFileExportRTF.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileExportRtf, -1)
        Me._menuFileExportRtf.Index = 3
        Me._menuFileExportRtf.OwnerDraw = True
        Me._menuFileExportRtf.Shortcut = CType(resources.GetObject("mnuFileExportRTF.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileExportRtf.ShowShortcut = CType(resources.GetObject("mnuFileExportRTF.ShowShortcut"), Boolean)
        Me._menuFileExportRtf.Text = resources.GetString("mnuFileExportRTF.Text")
        Me._menuFileExportRtf.Visible = CType(resources.GetObject("mnuFileExportRTF.Visible"), Boolean)
        '
        'FileExportTxt
        '
        Me.FileExportTxt.Enabled = CType(resources.GetObject("mnuFileExportTXT.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FileExportTxt, -1)
        Me.FileExportTxt.Index = 4
        Me.FileExportTxt.OwnerDraw = True
        Me.FileExportTxt.Shortcut = CType(resources.GetObject("mnuFileExportTXT.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileExportTxt.ShowShortcut = CType(resources.GetObject("mnuFileExportTXT.ShowShortcut"), Boolean)
        Me.FileExportTxt.Text = resources.GetString("mnuFileExportTXT.Text")
        Me.FileExportTxt.Visible = CType(resources.GetObject("mnuFileExportTXT.Visible"), Boolean)
        '
        '_menuFileExportWizard
        '
        Me._menuFileExportWizard.Enabled = CType(resources.GetObject("mnuFileExportWizard.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileExportWizard, -1)
        Me._menuFileExportWizard.Index = 5
        Me._menuFileExportWizard.OwnerDraw = True
        Me._menuFileExportWizard.Shortcut = CType(resources.GetObject("mnuFileExportWizard.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileExportWizard.ShowShortcut = CType(resources.GetObject("mnuFileExportWizard.ShowShortcut"), Boolean)
        Me._menuFileExportWizard.Text = resources.GetString("mnuFileExportWizard.Text")
        Me._menuFileExportWizard.Visible = CType(resources.GetObject("mnuFileExportWizard.Visible"), Boolean)
        '
        '_menuFileSeparatorThree
        '
        Me._menuFileSeparatorThree.Enabled = CType(resources.GetObject("MenuItem16.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileSeparatorThree, -1)
        Me._menuFileSeparatorThree.Index = 5
        Me._menuFileSeparatorThree.OwnerDraw = True
        Me._menuFileSeparatorThree.Shortcut = CType(resources.GetObject("MenuItem16.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileSeparatorThree.ShowShortcut = CType(resources.GetObject("MenuItem16.ShowShortcut"), Boolean)
        Me._menuFileSeparatorThree.Text = resources.GetString("MenuItem16.Text")
        Me._menuFileSeparatorThree.Visible = CType(resources.GetObject("MenuItem16.Visible"), Boolean)
        '
        '_menuFilePageSetup
        '
        Me._menuFilePageSetup.Enabled = CType(resources.GetObject("mnuFilePageSetup.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFilePageSetup, -1)
        Me._menuFilePageSetup.Index = 6
        Me._menuFilePageSetup.OwnerDraw = True
        Me._menuFilePageSetup.Shortcut = CType(resources.GetObject("mnuFilePageSetup.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFilePageSetup.ShowShortcut = CType(resources.GetObject("mnuFilePageSetup.ShowShortcut"), Boolean)
        Me._menuFilePageSetup.Text = resources.GetString("mnuFilePageSetup.Text")
        Me._menuFilePageSetup.Visible = CType(resources.GetObject("mnuFilePageSetup.Visible"), Boolean)
        '
        '_menuFilePrint
        '
        Me._menuFilePrint.Enabled = CType(resources.GetObject("mnuFilePrint.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFilePrint, -1)
        Me._menuFilePrint.Index = 7
        Me._menuFilePrint.OwnerDraw = True
        Me._menuFilePrint.Shortcut = CType(resources.GetObject("mnuFilePrint.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFilePrint.ShowShortcut = CType(resources.GetObject("mnuFilePrint.ShowShortcut"), Boolean)
        Me._menuFilePrint.Text = resources.GetString("mnuFilePrint.Text")
        Me._menuFilePrint.Visible = CType(resources.GetObject("mnuFilePrint.Visible"), Boolean)
        '
        '_menuFileSelectivePrint
        '
        Me._menuFileSelectivePrint.Enabled = CType(resources.GetObject("mnuFileSelectivePrint.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileSelectivePrint, -1)
        Me._menuFileSelectivePrint.Index = 8
        Me._menuFileSelectivePrint.OwnerDraw = True
        Me._menuFileSelectivePrint.Shortcut = CType(resources.GetObject("mnuFileSelectivePrint.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileSelectivePrint.ShowShortcut = CType(resources.GetObject("mnuFileSelectivePrint.ShowShortcut"), Boolean)
        Me._menuFileSelectivePrint.Text = resources.GetString("mnuFileSelectivePrint.Text")
        Me._menuFileSelectivePrint.Visible = CType(resources.GetObject("mnuFileSelectivePrint.Visible"), Boolean)
        '
        '_menuFileSeparator
        '
        Me._menuFileSeparator.Enabled = CType(resources.GetObject("MenuItem3.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileSeparator, -1)
        Me._menuFileSeparator.Index = 9
        Me._menuFileSeparator.OwnerDraw = True
        Me._menuFileSeparator.Shortcut = CType(resources.GetObject("MenuItem3.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileSeparator.ShowShortcut = CType(resources.GetObject("MenuItem3.ShowShortcut"), Boolean)
        Me._menuFileSeparator.Text = resources.GetString("MenuItem3.Text")
        Me._menuFileSeparator.Visible = CType(resources.GetObject("MenuItem3.Visible"), Boolean)
        '
        '_menuFileExit
        '
        Me._menuFileExit.Enabled = CType(resources.GetObject("mnuFileExit.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFileExit, -1)
        Me._menuFileExit.Index = 10
        Me._menuFileExit.OwnerDraw = True
        Me._menuFileExit.Shortcut = CType(resources.GetObject("mnuFileExit.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFileExit.ShowShortcut = CType(resources.GetObject("mnuFileExit.ShowShortcut"), Boolean)
        Me._menuFileExit.Text = resources.GetString("mnuFileExit.Text")
        Me._menuFileExit.Visible = CType(resources.GetObject("mnuFileExit.Visible"), Boolean)
        '
        '_menuEdit
        '
        Me._menuEdit.Enabled = CType(resources.GetObject("mnuEdit.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEdit, -1)
        Me._menuEdit.Index = 1
        Me._menuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuEditUndo, Me._menuEditRedo, Me._menuEditSeparatorTwo, Me._menuEditCut, Me._menuEditCopy, Me._menuEditPaste, Me._menuEditDelete, Me._menuEditSeparator, Me._menuEditSelectAll, Me._menuEditSeparatorThree, Me._menuEditFindReplace, Me._menuEditFindTopic, Me._menuEditFindTemplateTopic})
        Me._menuEdit.OwnerDraw = True
        Me._menuEdit.Shortcut = CType(resources.GetObject("mnuEdit.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEdit.ShowShortcut = CType(resources.GetObject("mnuEdit.ShowShortcut"), Boolean)
        Me._menuEdit.Text = resources.GetString("mnuEdit.Text")
        Me._menuEdit.Visible = CType(resources.GetObject("mnuEdit.Visible"), Boolean)
        '
        '_menuEditUndo
        '
        Me._menuEditUndo.Enabled = CType(resources.GetObject("mnuEditUndo.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditUndo, -1)
        Me._menuEditUndo.Index = 0
        Me._menuEditUndo.OwnerDraw = True
        Me._menuEditUndo.Shortcut = CType(resources.GetObject("mnuEditUndo.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditUndo.ShowShortcut = CType(resources.GetObject("mnuEditUndo.ShowShortcut"), Boolean)
        Me._menuEditUndo.Text = resources.GetString("mnuEditUndo.Text")
        Me._menuEditUndo.Visible = CType(resources.GetObject("mnuEditUndo.Visible"), Boolean)
        '
        '_menuEditRedo
        '
        Me._menuEditRedo.Enabled = CType(resources.GetObject("mnuEditRedo.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditRedo, -1)
        Me._menuEditRedo.Index = 1
        Me._menuEditRedo.OwnerDraw = True
        Me._menuEditRedo.Shortcut = CType(resources.GetObject("mnuEditRedo.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditRedo.ShowShortcut = CType(resources.GetObject("mnuEditRedo.ShowShortcut"), Boolean)
        Me._menuEditRedo.Text = resources.GetString("mnuEditRedo.Text")
        Me._menuEditRedo.Visible = CType(resources.GetObject("mnuEditRedo.Visible"), Boolean)
        '
        '_menuEditSeparatorTwo
        '
        Me._menuEditSeparatorTwo.Enabled = CType(resources.GetObject("MenuItem4.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditSeparatorTwo, -1)
        Me._menuEditSeparatorTwo.Index = 2
        Me._menuEditSeparatorTwo.OwnerDraw = True
        Me._menuEditSeparatorTwo.Shortcut = CType(resources.GetObject("MenuItem4.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditSeparatorTwo.ShowShortcut = CType(resources.GetObject("MenuItem4.ShowShortcut"), Boolean)
        Me._menuEditSeparatorTwo.Text = resources.GetString("MenuItem4.Text")
        Me._menuEditSeparatorTwo.Visible = CType(resources.GetObject("MenuItem4.Visible"), Boolean)
        '
        '_menuEditCut
        '
        Me._menuEditCut.Enabled = CType(resources.GetObject("mnuEditCut.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditCut, -1)
        Me._menuEditCut.Index = 3
        Me._menuEditCut.OwnerDraw = True
        Me._menuEditCut.Shortcut = CType(resources.GetObject("mnuEditCut.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditCut.ShowShortcut = CType(resources.GetObject("mnuEditCut.ShowShortcut"), Boolean)
        Me._menuEditCut.Text = resources.GetString("mnuEditCut.Text")
        Me._menuEditCut.Visible = CType(resources.GetObject("mnuEditCut.Visible"), Boolean)
        '
        '_menuEditCopy
        '
        Me._menuEditCopy.Enabled = CType(resources.GetObject("mnuEditCopy.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditCopy, -1)
        Me._menuEditCopy.Index = 4
        Me._menuEditCopy.OwnerDraw = True
        Me._menuEditCopy.Shortcut = CType(resources.GetObject("mnuEditCopy.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditCopy.ShowShortcut = CType(resources.GetObject("mnuEditCopy.ShowShortcut"), Boolean)
        Me._menuEditCopy.Text = resources.GetString("mnuEditCopy.Text")
        Me._menuEditCopy.Visible = CType(resources.GetObject("mnuEditCopy.Visible"), Boolean)
        '
        '_menuEditPaste
        '
        Me._menuEditPaste.Enabled = CType(resources.GetObject("mnuEditPaste.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditPaste, -1)
        Me._menuEditPaste.Index = 5
        Me._menuEditPaste.OwnerDraw = True
        Me._menuEditPaste.Shortcut = CType(resources.GetObject("mnuEditPaste.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditPaste.ShowShortcut = CType(resources.GetObject("mnuEditPaste.ShowShortcut"), Boolean)
        Me._menuEditPaste.Text = resources.GetString("mnuEditPaste.Text")
        Me._menuEditPaste.Visible = CType(resources.GetObject("mnuEditPaste.Visible"), Boolean)
        '
        '_menuEditDelete
        '
        Me._menuEditDelete.Enabled = CType(resources.GetObject("mnuEditDelete.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditDelete, -1)
        Me._menuEditDelete.Index = 6
        Me._menuEditDelete.OwnerDraw = True
        Me._menuEditDelete.Shortcut = CType(resources.GetObject("mnuEditDelete.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditDelete.ShowShortcut = CType(resources.GetObject("mnuEditDelete.ShowShortcut"), Boolean)
        Me._menuEditDelete.Text = resources.GetString("mnuEditDelete.Text")
        Me._menuEditDelete.Visible = CType(resources.GetObject("mnuEditDelete.Visible"), Boolean)
        '
        '_menuEditSeparator
        '
        Me._menuEditSeparator.Enabled = CType(resources.GetObject("MenuItem8.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditSeparator, -1)
        Me._menuEditSeparator.Index = 7
        Me._menuEditSeparator.OwnerDraw = True
        Me._menuEditSeparator.Shortcut = CType(resources.GetObject("MenuItem8.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditSeparator.ShowShortcut = CType(resources.GetObject("MenuItem8.ShowShortcut"), Boolean)
        Me._menuEditSeparator.Text = resources.GetString("MenuItem8.Text")
        Me._menuEditSeparator.Visible = CType(resources.GetObject("MenuItem8.Visible"), Boolean)
        '
        '_menuEditSelectAll
        '
        Me._menuEditSelectAll.Enabled = CType(resources.GetObject("mnuEditSelectAll.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditSelectAll, -1)
        Me._menuEditSelectAll.Index = 8
        Me._menuEditSelectAll.OwnerDraw = True
        Me._menuEditSelectAll.Shortcut = CType(resources.GetObject("mnuEditSelectAll.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditSelectAll.ShowShortcut = CType(resources.GetObject("mnuEditSelectAll.ShowShortcut"), Boolean)
        Me._menuEditSelectAll.Text = resources.GetString("mnuEditSelectAll.Text")
        Me._menuEditSelectAll.Visible = CType(resources.GetObject("mnuEditSelectAll.Visible"), Boolean)
        '
        '_menuEditSeparatorThree
        '
        Me._menuEditSeparatorThree.Enabled = CType(resources.GetObject("MenuItem15.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditSeparatorThree, -1)
        Me._menuEditSeparatorThree.Index = 9
        Me._menuEditSeparatorThree.OwnerDraw = True
        Me._menuEditSeparatorThree.Shortcut = CType(resources.GetObject("MenuItem15.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditSeparatorThree.ShowShortcut = CType(resources.GetObject("MenuItem15.ShowShortcut"), Boolean)
        Me._menuEditSeparatorThree.Text = resources.GetString("MenuItem15.Text")
        Me._menuEditSeparatorThree.Visible = CType(resources.GetObject("MenuItem15.Visible"), Boolean)
        '
        '_menuEditFindReplace
        '
        Me._menuEditFindReplace.Enabled = CType(resources.GetObject("mnuEditFindReplace.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditFindReplace, -1)
        Me._menuEditFindReplace.Index = 10
        Me._menuEditFindReplace.OwnerDraw = True
        Me._menuEditFindReplace.Shortcut = CType(resources.GetObject("mnuEditFindReplace.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditFindReplace.ShowShortcut = CType(resources.GetObject("mnuEditFindReplace.ShowShortcut"), Boolean)
        Me._menuEditFindReplace.Text = resources.GetString("mnuEditFindReplace.Text")
        Me._menuEditFindReplace.Visible = CType(resources.GetObject("mnuEditFindReplace.Visible"), Boolean)
        '
        '_menuEditFindTopic
        '
        Me._menuEditFindTopic.Enabled = CType(resources.GetObject("mnuEditFindTopic.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditFindTopic, -1)
        Me._menuEditFindTopic.Index = 11
        Me._menuEditFindTopic.OwnerDraw = True
        Me._menuEditFindTopic.Shortcut = CType(resources.GetObject("mnuEditFindTopic.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditFindTopic.ShowShortcut = CType(resources.GetObject("mnuEditFindTopic.ShowShortcut"), Boolean)
        Me._menuEditFindTopic.Text = resources.GetString("mnuEditFindTopic.Text")
        Me._menuEditFindTopic.Visible = CType(resources.GetObject("mnuEditFindTopic.Visible"), Boolean)
        '
        '_menuEditFindTemplateTopic
        '
        Me._menuEditFindTemplateTopic.Enabled = CType(resources.GetObject("mnuEditFindTemplateTopic.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuEditFindTemplateTopic, -1)
        Me._menuEditFindTemplateTopic.Index = 12
        Me._menuEditFindTemplateTopic.OwnerDraw = True
        Me._menuEditFindTemplateTopic.Shortcut = CType(resources.GetObject("mnuEditFindTemplateTopic.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuEditFindTemplateTopic.ShowShortcut = CType(resources.GetObject("mnuEditFindTemplateTopic.ShowShortcut"), Boolean)
        Me._menuEditFindTemplateTopic.Text = resources.GetString("mnuEditFindTemplateTopic.Text")
        Me._menuEditFindTemplateTopic.Visible = CType(resources.GetObject("mnuEditFindTemplateTopic.Visible"), Boolean)
        '
        '_menuView
        '
        Me._menuView.Enabled = CType(resources.GetObject("mnuView.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuView, -1)
        Me._menuView.Index = 2
        Me._menuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuViewToolbars, Me._menuViewSeparator, Me._menuViewWordWrap, Me._menuViewSeparatorTwo, Me.ViewAlwaysOnTop})
        Me._menuView.OwnerDraw = True
        Me._menuView.Shortcut = CType(resources.GetObject("mnuView.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuView.ShowShortcut = CType(resources.GetObject("mnuView.ShowShortcut"), Boolean)
        Me._menuView.Text = resources.GetString("mnuView.Text")
        Me._menuView.Visible = CType(resources.GetObject("mnuView.Visible"), Boolean)
        '
        '_menuViewToolbars
        '
        Me._menuViewToolbars.Enabled = CType(resources.GetObject("mnuViewToolbars.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewToolbars, -1)
        Me._menuViewToolbars.Index = 0
        Me._menuViewToolbars.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuViewToolbar1, Me._menuViewToolbar2, Me._menuViewToolbar3, Me._menuViewToolbar4, Me._menuViewToolbarsSeparator, Me._menuViewToolbarReset})
        Me._menuViewToolbars.OwnerDraw = True
        Me._menuViewToolbars.Shortcut = CType(resources.GetObject("mnuViewToolbars.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewToolbars.ShowShortcut = CType(resources.GetObject("mnuViewToolbars.ShowShortcut"), Boolean)
        Me._menuViewToolbars.Text = resources.GetString("mnuViewToolbars.Text")
        Me._menuViewToolbars.Visible = CType(resources.GetObject("mnuViewToolbars.Visible"), Boolean)
        '
        '_menuViewToolbar1
        '
        Me._menuViewToolbar1.Enabled = CType(resources.GetObject("mnuViewToolbar1.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewToolbar1, -1)
        Me._menuViewToolbar1.Index = 0
        Me._menuViewToolbar1.OwnerDraw = True
        Me._menuViewToolbar1.Shortcut = CType(resources.GetObject("mnuViewToolbar1.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewToolbar1.ShowShortcut = CType(resources.GetObject("mnuViewToolbar1.ShowShortcut"), Boolean)
        Me._menuViewToolbar1.Text = resources.GetString("mnuViewToolbar1.Text")
        Me._menuViewToolbar1.Visible = CType(resources.GetObject("mnuViewToolbar1.Visible"), Boolean)
        '
        '_menuViewToolbar2
        '
        Me._menuViewToolbar2.Enabled = CType(resources.GetObject("mnuViewToolbar2.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewToolbar2, -1)
        Me._menuViewToolbar2.Index = 1
        Me._menuViewToolbar2.OwnerDraw = True
        Me._menuViewToolbar2.Shortcut = CType(resources.GetObject("mnuViewToolbar2.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewToolbar2.ShowShortcut = CType(resources.GetObject("mnuViewToolbar2.ShowShortcut"), Boolean)
        Me._menuViewToolbar2.Text = resources.GetString("mnuViewToolbar2.Text")
        Me._menuViewToolbar2.Visible = CType(resources.GetObject("mnuViewToolbar2.Visible"), Boolean)
        '
        '_menuViewToolbar3
        '
        Me._menuViewToolbar3.Enabled = CType(resources.GetObject("mnuViewToolbar3.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewToolbar3, -1)
        Me._menuViewToolbar3.Index = 2
        Me._menuViewToolbar3.OwnerDraw = True
        Me._menuViewToolbar3.Shortcut = CType(resources.GetObject("mnuViewToolbar3.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewToolbar3.ShowShortcut = CType(resources.GetObject("mnuViewToolbar3.ShowShortcut"), Boolean)
        Me._menuViewToolbar3.Text = resources.GetString("mnuViewToolbar3.Text")
        Me._menuViewToolbar3.Visible = CType(resources.GetObject("mnuViewToolbar3.Visible"), Boolean)
        '
        '_menuViewToolbar4
        '
        Me._menuViewToolbar4.Enabled = CType(resources.GetObject("mnuViewToolbar4.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewToolbar4, -1)
        Me._menuViewToolbar4.Index = 3
        Me._menuViewToolbar4.OwnerDraw = True
        Me._menuViewToolbar4.Shortcut = CType(resources.GetObject("mnuViewToolbar4.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewToolbar4.ShowShortcut = CType(resources.GetObject("mnuViewToolbar4.ShowShortcut"), Boolean)
        Me._menuViewToolbar4.Text = resources.GetString("mnuViewToolbar4.Text")
        Me._menuViewToolbar4.Visible = CType(resources.GetObject("mnuViewToolbar4.Visible"), Boolean)
        '
        '_menuViewToolbarsSeparator
        '
        Me._menuViewToolbarsSeparator.Enabled = CType(resources.GetObject("MenuItem14.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewToolbarsSeparator, -1)
        Me._menuViewToolbarsSeparator.Index = 4
        Me._menuViewToolbarsSeparator.OwnerDraw = True
        Me._menuViewToolbarsSeparator.Shortcut = CType(resources.GetObject("MenuItem14.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewToolbarsSeparator.ShowShortcut = CType(resources.GetObject("MenuItem14.ShowShortcut"), Boolean)
        Me._menuViewToolbarsSeparator.Text = resources.GetString("MenuItem14.Text")
        Me._menuViewToolbarsSeparator.Visible = CType(resources.GetObject("MenuItem14.Visible"), Boolean)
        '
        '_menuViewToolbarReset
        '
        Me._menuViewToolbarReset.Enabled = CType(resources.GetObject("mnuViewToolbarReset.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewToolbarReset, -1)
        Me._menuViewToolbarReset.Index = 5
        Me._menuViewToolbarReset.OwnerDraw = True
        Me._menuViewToolbarReset.Shortcut = CType(resources.GetObject("mnuViewToolbarReset.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewToolbarReset.ShowShortcut = CType(resources.GetObject("mnuViewToolbarReset.ShowShortcut"), Boolean)
        Me._menuViewToolbarReset.Text = resources.GetString("mnuViewToolbarReset.Text")
        Me._menuViewToolbarReset.Visible = CType(resources.GetObject("mnuViewToolbarReset.Visible"), Boolean)
        '
        '_menuViewSeparator
        '
        Me._menuViewSeparator.Enabled = CType(resources.GetObject("MenuItem21.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewSeparator, -1)
        Me._menuViewSeparator.Index = 1
        Me._menuViewSeparator.OwnerDraw = True
        Me._menuViewSeparator.Shortcut = CType(resources.GetObject("MenuItem21.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewSeparator.ShowShortcut = CType(resources.GetObject("MenuItem21.ShowShortcut"), Boolean)
        Me._menuViewSeparator.Text = resources.GetString("MenuItem21.Text")
        Me._menuViewSeparator.Visible = CType(resources.GetObject("MenuItem21.Visible"), Boolean)
        '
        '_menuViewWordWrap
        '
        Me._menuViewWordWrap.Enabled = CType(resources.GetObject("mnuViewWordWrap.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewWordWrap, -1)
        Me._menuViewWordWrap.Index = 2
        Me._menuViewWordWrap.OwnerDraw = True
        Me._menuViewWordWrap.Shortcut = CType(resources.GetObject("mnuViewWordWrap.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewWordWrap.ShowShortcut = CType(resources.GetObject("mnuViewWordWrap.ShowShortcut"), Boolean)
        Me._menuViewWordWrap.Text = resources.GetString("mnuViewWordWrap.Text")
        Me._menuViewWordWrap.Visible = CType(resources.GetObject("mnuViewWordWrap.Visible"), Boolean)
        '
        '_menuViewSeparatorTwo
        '
        Me._menuViewSeparatorTwo.Enabled = CType(resources.GetObject("MenuItem25.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuViewSeparatorTwo, -1)
        Me._menuViewSeparatorTwo.Index = 3
        Me._menuViewSeparatorTwo.OwnerDraw = True
        Me._menuViewSeparatorTwo.Shortcut = CType(resources.GetObject("MenuItem25.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuViewSeparatorTwo.ShowShortcut = CType(resources.GetObject("MenuItem25.ShowShortcut"), Boolean)
        Me._menuViewSeparatorTwo.Text = resources.GetString("MenuItem25.Text")
        Me._menuViewSeparatorTwo.Visible = CType(resources.GetObject("MenuItem25.Visible"), Boolean)
        '
        'ViewAlwaysOnTop
        '
        Me.ViewAlwaysOnTop.Enabled = CType(resources.GetObject("mnuViewAlwaysOnTop.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.ViewAlwaysOnTop, -1)
        Me.ViewAlwaysOnTop.Index = 4
        Me.ViewAlwaysOnTop.OwnerDraw = True
        Me.ViewAlwaysOnTop.Shortcut = CType(resources.GetObject("mnuViewAlwaysOnTop.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewAlwaysOnTop.ShowShortcut = CType(resources.GetObject("mnuViewAlwaysOnTop.ShowShortcut"), Boolean)
        Me.ViewAlwaysOnTop.Text = resources.GetString("mnuViewAlwaysOnTop.Text")
        Me.ViewAlwaysOnTop.Visible = CType(resources.GetObject("mnuViewAlwaysOnTop.Visible"), Boolean)
        '
        '_menuInsert
        '
        Me._menuInsert.Enabled = CType(resources.GetObject("mnuInsert.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuInsert, -1)
        Me._menuInsert.Index = 3
        Me._menuInsert.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.InsertDateTime, Me.InsertSymbol, Me._menuInsertSeparator, Me.InsertBullets, Me.InsertGraphics, Me._menuInsertSeparatorTwo, Me.InsertLinkToFile, Me.InsertQuickLink, Me.InsertHyperlink})
        Me._menuInsert.OwnerDraw = True
        Me._menuInsert.Shortcut = CType(resources.GetObject("mnuInsert.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuInsert.ShowShortcut = CType(resources.GetObject("mnuInsert.ShowShortcut"), Boolean)
        Me._menuInsert.Text = resources.GetString("mnuInsert.Text")
        Me._menuInsert.Visible = CType(resources.GetObject("mnuInsert.Visible"), Boolean)
        '
        'InsertDateTime
        '
        Me.InsertDateTime.Enabled = CType(resources.GetObject("mnuInsertDateTime.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.InsertDateTime, -1)
        Me.InsertDateTime.Index = 0
        Me.InsertDateTime.OwnerDraw = True
        Me.InsertDateTime.Shortcut = CType(resources.GetObject("mnuInsertDateTime.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertDateTime.ShowShortcut = CType(resources.GetObject("mnuInsertDateTime.ShowShortcut"), Boolean)
        Me.InsertDateTime.Text = resources.GetString("mnuInsertDateTime.Text")
        Me.InsertDateTime.Visible = CType(resources.GetObject("mnuInsertDateTime.Visible"), Boolean)
        '
        'InsertSymbol
        '
        Me.InsertSymbol.Enabled = CType(resources.GetObject("mnuInsertSymbol.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.InsertSymbol, -1)
        Me.InsertSymbol.Index = 1
        Me.InsertSymbol.OwnerDraw = True
        Me.InsertSymbol.Shortcut = CType(resources.GetObject("mnuInsertSymbol.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertSymbol.ShowShortcut = CType(resources.GetObject("mnuInsertSymbol.ShowShortcut"), Boolean)
        Me.InsertSymbol.Text = resources.GetString("mnuInsertSymbol.Text")
        Me.InsertSymbol.Visible = CType(resources.GetObject("mnuInsertSymbol.Visible"), Boolean)
        '
        '_menuInsertSeparator
        '
        Me._menuInsertSeparator.Enabled = CType(resources.GetObject("MenuItem28.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuInsertSeparator, -1)
        Me._menuInsertSeparator.Index = 2
        Me._menuInsertSeparator.OwnerDraw = True
        Me._menuInsertSeparator.Shortcut = CType(resources.GetObject("MenuItem28.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuInsertSeparator.ShowShortcut = CType(resources.GetObject("MenuItem28.ShowShortcut"), Boolean)
        Me._menuInsertSeparator.Text = resources.GetString("MenuItem28.Text")
        Me._menuInsertSeparator.Visible = CType(resources.GetObject("MenuItem28.Visible"), Boolean)
        '
        'InsertBullets
        '
        Me.InsertBullets.Enabled = CType(resources.GetObject("mnuInsertBullets.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.InsertBullets, -1)
        Me.InsertBullets.Index = 3
        Me.InsertBullets.OwnerDraw = True
        Me.InsertBullets.Shortcut = CType(resources.GetObject("mnuInsertBullets.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertBullets.ShowShortcut = CType(resources.GetObject("mnuInsertBullets.ShowShortcut"), Boolean)
        Me.InsertBullets.Text = resources.GetString("mnuInsertBullets.Text")
        Me.InsertBullets.Visible = CType(resources.GetObject("mnuInsertBullets.Visible"), Boolean)
        '
        'InsertGraphics
        '
        Me.InsertGraphics.Enabled = CType(resources.GetObject("mnuInsertGraphics.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.InsertGraphics, -1)
        Me.InsertGraphics.Index = 4
        Me.InsertGraphics.OwnerDraw = True
        Me.InsertGraphics.Shortcut = CType(resources.GetObject("mnuInsertGraphics.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertGraphics.ShowShortcut = CType(resources.GetObject("mnuInsertGraphics.ShowShortcut"), Boolean)
        Me.InsertGraphics.Text = resources.GetString("mnuInsertGraphics.Text")
        Me.InsertGraphics.Visible = CType(resources.GetObject("mnuInsertGraphics.Visible"), Boolean)
        '
        '_menuInsertSeparatorTwo
        '
        Me._menuInsertSeparatorTwo.Enabled = CType(resources.GetObject("MenuItem20.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuInsertSeparatorTwo, -1)
        Me._menuInsertSeparatorTwo.Index = 5
        Me._menuInsertSeparatorTwo.OwnerDraw = True
        Me._menuInsertSeparatorTwo.Shortcut = CType(resources.GetObject("MenuItem20.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuInsertSeparatorTwo.ShowShortcut = CType(resources.GetObject("MenuItem20.ShowShortcut"), Boolean)
        Me._menuInsertSeparatorTwo.Text = resources.GetString("MenuItem20.Text")
        Me._menuInsertSeparatorTwo.Visible = CType(resources.GetObject("MenuItem20.Visible"), Boolean)
        '
        'InsertLinkToFile
        '
        Me.InsertLinkToFile.Enabled = CType(resources.GetObject("mnuInsertLinkToFile.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.InsertLinkToFile, -1)
        Me.InsertLinkToFile.Index = 6
        Me.InsertLinkToFile.OwnerDraw = True
        Me.InsertLinkToFile.Shortcut = CType(resources.GetObject("mnuInsertLinkToFile.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertLinkToFile.ShowShortcut = CType(resources.GetObject("mnuInsertLinkToFile.ShowShortcut"), Boolean)
        Me.InsertLinkToFile.Text = resources.GetString("mnuInsertLinkToFile.Text")
        Me.InsertLinkToFile.Visible = CType(resources.GetObject("mnuInsertLinkToFile.Visible"), Boolean)
        '
        'InsertQuickLink
        '
        Me.InsertQuickLink.Enabled = CType(resources.GetObject("mnuInsertQuickLink.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.InsertQuickLink, -1)
        Me.InsertQuickLink.Index = 7
        Me.InsertQuickLink.OwnerDraw = True
        Me.InsertQuickLink.Shortcut = CType(resources.GetObject("mnuInsertQuickLink.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertQuickLink.ShowShortcut = CType(resources.GetObject("mnuInsertQuickLink.ShowShortcut"), Boolean)
        Me.InsertQuickLink.Text = resources.GetString("mnuInsertQuickLink.Text")
        Me.InsertQuickLink.Visible = CType(resources.GetObject("mnuInsertQuickLink.Visible"), Boolean)
        '
        'InsertHyperlink
        '
        Me.InsertHyperlink.Enabled = CType(resources.GetObject("mnuInsertHyperlink.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.InsertHyperlink, -1)
        Me.InsertHyperlink.Index = 8
        Me.InsertHyperlink.OwnerDraw = True
        Me.InsertHyperlink.Shortcut = CType(resources.GetObject("mnuInsertHyperlink.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertHyperlink.ShowShortcut = CType(resources.GetObject("mnuInsertHyperlink.ShowShortcut"), Boolean)
        Me.InsertHyperlink.Text = resources.GetString("mnuInsertHyperlink.Text")
        Me.InsertHyperlink.Visible = CType(resources.GetObject("mnuInsertHyperlink.Visible"), Boolean)
        '
        '_menuFormat
        '
        Me._menuFormat.Enabled = CType(resources.GetObject("mnuFormat.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFormat, -1)
        Me._menuFormat.Index = 4
        Me._menuFormat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FormatFont, Me._menuFormatSeparator, Me.FormatChangeCase, Me.FormatBackground})
        Me._menuFormat.OwnerDraw = True
        Me._menuFormat.Shortcut = CType(resources.GetObject("mnuFormat.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFormat.ShowShortcut = CType(resources.GetObject("mnuFormat.ShowShortcut"), Boolean)
        Me._menuFormat.Text = resources.GetString("mnuFormat.Text")
        Me._menuFormat.Visible = CType(resources.GetObject("mnuFormat.Visible"), Boolean)
        '
        'FormatFont
        '
        Me.FormatFont.Enabled = CType(resources.GetObject("mnuFormatFont.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FormatFont, -1)
        Me.FormatFont.Index = 0
        Me.FormatFont.OwnerDraw = True
        Me.FormatFont.Shortcut = CType(resources.GetObject("mnuFormatFont.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatFont.ShowShortcut = CType(resources.GetObject("mnuFormatFont.ShowShortcut"), Boolean)
        Me.FormatFont.Text = resources.GetString("mnuFormatFont.Text")
        Me.FormatFont.Visible = CType(resources.GetObject("mnuFormatFont.Visible"), Boolean)
        '
        '_menuFormatSeparator
        '
        Me._menuFormatSeparator.Enabled = CType(resources.GetObject("MenuItem36.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuFormatSeparator, -1)
        Me._menuFormatSeparator.Index = 1
        Me._menuFormatSeparator.OwnerDraw = True
        Me._menuFormatSeparator.Shortcut = CType(resources.GetObject("MenuItem36.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuFormatSeparator.ShowShortcut = CType(resources.GetObject("MenuItem36.ShowShortcut"), Boolean)
        Me._menuFormatSeparator.Text = resources.GetString("MenuItem36.Text")
        Me._menuFormatSeparator.Visible = CType(resources.GetObject("MenuItem36.Visible"), Boolean)
        '
        'FormatChangeCase
        '
        Me.FormatChangeCase.Enabled = CType(resources.GetObject("mnuFormatChangeCase.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FormatChangeCase, -1)
        Me.FormatChangeCase.Index = 2
        Me.FormatChangeCase.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FormatChangeCaseUpper, Me.FormatChangeCaseLower, Me.FormatChangeCaseProper, Me.FormatChangeCaseToggle})
        Me.FormatChangeCase.OwnerDraw = True
        Me.FormatChangeCase.Shortcut = CType(resources.GetObject("mnuFormatChangeCase.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatChangeCase.ShowShortcut = CType(resources.GetObject("mnuFormatChangeCase.ShowShortcut"), Boolean)
        Me.FormatChangeCase.Text = resources.GetString("mnuFormatChangeCase.Text")
        Me.FormatChangeCase.Visible = CType(resources.GetObject("mnuFormatChangeCase.Visible"), Boolean)
        '
        'FormatChangeCaseUpper
        '
        Me.FormatChangeCaseUpper.Enabled = CType(resources.GetObject("mnuFormatChangeCaseUpper.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FormatChangeCaseUpper, -1)
        Me.FormatChangeCaseUpper.Index = 0
        Me.FormatChangeCaseUpper.OwnerDraw = True
        Me.FormatChangeCaseUpper.Shortcut = CType(resources.GetObject("mnuFormatChangeCaseUpper.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatChangeCaseUpper.ShowShortcut = CType(resources.GetObject("mnuFormatChangeCaseUpper.ShowShortcut"), Boolean)
        Me.FormatChangeCaseUpper.Text = resources.GetString("mnuFormatChangeCaseUpper.Text")
        Me.FormatChangeCaseUpper.Visible = CType(resources.GetObject("mnuFormatChangeCaseUpper.Visible"), Boolean)
        '
        'FormatChangeCaseLower
        '
        Me.FormatChangeCaseLower.Enabled = CType(resources.GetObject("mnuFormatChangeCaseLower.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FormatChangeCaseLower, -1)
        Me.FormatChangeCaseLower.Index = 1
        Me.FormatChangeCaseLower.OwnerDraw = True
        Me.FormatChangeCaseLower.Shortcut = CType(resources.GetObject("mnuFormatChangeCaseLower.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatChangeCaseLower.ShowShortcut = CType(resources.GetObject("mnuFormatChangeCaseLower.ShowShortcut"), Boolean)
        Me.FormatChangeCaseLower.Text = resources.GetString("mnuFormatChangeCaseLower.Text")
        Me.FormatChangeCaseLower.Visible = CType(resources.GetObject("mnuFormatChangeCaseLower.Visible"), Boolean)
        '
        'FormatChangeCaseProper
        '
        Me.FormatChangeCaseProper.Enabled = CType(resources.GetObject("mnuFormatChangeCaseProper.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FormatChangeCaseProper, -1)
        Me.FormatChangeCaseProper.Index = 2
        Me.FormatChangeCaseProper.OwnerDraw = True
        Me.FormatChangeCaseProper.Shortcut = CType(resources.GetObject("mnuFormatChangeCaseProper.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatChangeCaseProper.ShowShortcut = CType(resources.GetObject("mnuFormatChangeCaseProper.ShowShortcut"), Boolean)
        Me.FormatChangeCaseProper.Text = resources.GetString("mnuFormatChangeCaseProper.Text")
        Me.FormatChangeCaseProper.Visible = CType(resources.GetObject("mnuFormatChangeCaseProper.Visible"), Boolean)
        '
        'FormatChangeCaseToggle
        '
        Me.FormatChangeCaseToggle.Enabled = CType(resources.GetObject("mnuFormatChangeCaseToggle.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FormatChangeCaseToggle, -1)
        Me.FormatChangeCaseToggle.Index = 3
        Me.FormatChangeCaseToggle.OwnerDraw = True
        Me.FormatChangeCaseToggle.Shortcut = CType(resources.GetObject("mnuFormatChangeCaseToggle.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatChangeCaseToggle.ShowShortcut = CType(resources.GetObject("mnuFormatChangeCaseToggle.ShowShortcut"), Boolean)
        Me.FormatChangeCaseToggle.Text = resources.GetString("mnuFormatChangeCaseToggle.Text")
        Me.FormatChangeCaseToggle.Visible = CType(resources.GetObject("mnuFormatChangeCaseToggle.Visible"), Boolean)
        '
        'FormatBackground
        '
        Me.FormatBackground.Enabled = CType(resources.GetObject("mnuFormatBackground.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me.FormatBackground, -1)
        Me.FormatBackground.Index = 3
        Me.FormatBackground.OwnerDraw = True
        Me.FormatBackground.Shortcut = CType(resources.GetObject("mnuFormatBackground.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatBackground.ShowShortcut = CType(resources.GetObject("mnuFormatBackground.ShowShortcut"), Boolean)
        Me.FormatBackground.Text = resources.GetString("mnuFormatBackground.Text")
        Me.FormatBackground.Visible = CType(resources.GetObject("mnuFormatBackground.Visible"), Boolean)
        '
        '_menuBookmarks
        '
        Me._menuBookmarks.Enabled = CType(resources.GetObject("mnuBookmarks.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuBookmarks, -1)
        Me._menuBookmarks.Index = 5
        Me._menuBookmarks.OwnerDraw = True
        Me._menuBookmarks.Shortcut = CType(resources.GetObject("mnuBookmarks.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuBookmarks.ShowShortcut = CType(resources.GetObject("mnuBookmarks.ShowShortcut"), Boolean)
        Me._menuBookmarks.Text = resources.GetString("mnuBookmarks.Text")
        Me._menuBookmarks.Visible = CType(resources.GetObject("mnuBookmarks.Visible"), Boolean)
        '
        '_menuTemplates
        '
        Me._menuTemplates.Enabled = CType(resources.GetObject("mnuTemplates.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTemplates, -1)
        Me._menuTemplates.Index = 6
        Me._menuTemplates.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuTemplatesSelect, Me._menuTemplatesOrganise, Me._menuTemplatesRapidEntry, Me._menuTemplateToRtf, Me._menuTemplateTextSize, Me._menuTemplatesSeparator})
        Me._menuTemplates.OwnerDraw = True
        Me._menuTemplates.Shortcut = CType(resources.GetObject("mnuTemplates.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTemplates.ShowShortcut = CType(resources.GetObject("mnuTemplates.ShowShortcut"), Boolean)
        Me._menuTemplates.Text = resources.GetString("mnuTemplates.Text")
        Me._menuTemplates.Visible = CType(resources.GetObject("mnuTemplates.Visible"), Boolean)
        '
        '_menuTemplatesSelect
        '
        Me._menuTemplatesSelect.Enabled = CType(resources.GetObject("mnuTemplatesSelect.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTemplatesSelect, -1)
        Me._menuTemplatesSelect.Index = 0
        Me._menuTemplatesSelect.OwnerDraw = True
        Me._menuTemplatesSelect.Shortcut = CType(resources.GetObject("mnuTemplatesSelect.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTemplatesSelect.ShowShortcut = CType(resources.GetObject("mnuTemplatesSelect.ShowShortcut"), Boolean)
        Me._menuTemplatesSelect.Text = resources.GetString("mnuTemplatesSelect.Text")
        Me._menuTemplatesSelect.Visible = CType(resources.GetObject("mnuTemplatesSelect.Visible"), Boolean)
        '
        '_menuTemplatesOrganise
        '
        Me._menuTemplatesOrganise.Enabled = CType(resources.GetObject("mnuTemplatesOrganise.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTemplatesOrganise, -1)
        Me._menuTemplatesOrganise.Index = 1
        Me._menuTemplatesOrganise.OwnerDraw = True
        Me._menuTemplatesOrganise.Shortcut = CType(resources.GetObject("mnuTemplatesOrganise.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTemplatesOrganise.ShowShortcut = CType(resources.GetObject("mnuTemplatesOrganise.ShowShortcut"), Boolean)
        Me._menuTemplatesOrganise.Text = resources.GetString("mnuTemplatesOrganise.Text")
        Me._menuTemplatesOrganise.Visible = CType(resources.GetObject("mnuTemplatesOrganise.Visible"), Boolean)
        '
        '_menuTemplatesRapidEntry
        '
        Me._menuTemplatesRapidEntry.Enabled = CType(resources.GetObject("mnuTemplatesRapidEntry.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTemplatesRapidEntry, -1)
        Me._menuTemplatesRapidEntry.Index = 2
        Me._menuTemplatesRapidEntry.OwnerDraw = True
        Me._menuTemplatesRapidEntry.Shortcut = CType(resources.GetObject("mnuTemplatesRapidEntry.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTemplatesRapidEntry.ShowShortcut = CType(resources.GetObject("mnuTemplatesRapidEntry.ShowShortcut"), Boolean)
        Me._menuTemplatesRapidEntry.Text = resources.GetString("mnuTemplatesRapidEntry.Text")
        Me._menuTemplatesRapidEntry.Visible = CType(resources.GetObject("mnuTemplatesRapidEntry.Visible"), Boolean)
        '
        '_menuTemplateToRtf
        '
        Me._menuTemplateToRtf.Enabled = CType(resources.GetObject("mnuTemplateToRTF.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTemplateToRtf, -1)
        Me._menuTemplateToRtf.Index = 3
        Me._menuTemplateToRtf.OwnerDraw = True
        Me._menuTemplateToRtf.Shortcut = CType(resources.GetObject("mnuTemplateToRTF.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTemplateToRtf.ShowShortcut = CType(resources.GetObject("mnuTemplateToRTF.ShowShortcut"), Boolean)
        Me._menuTemplateToRtf.Text = resources.GetString("mnuTemplateToRTF.Text")
        Me._menuTemplateToRtf.Visible = CType(resources.GetObject("mnuTemplateToRTF.Visible"), Boolean)
        '
        '_menuTemplateTextSize
        '
        Me._menuTemplateTextSize.Enabled = CType(resources.GetObject("mnuTemplateTextSize.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTemplateTextSize, -1)
        Me._menuTemplateTextSize.Index = 4
        Me._menuTemplateTextSize.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuTemplateTextSizeLarger, Me._menuTemplateTextSizeSmaller})
        Me._menuTemplateTextSize.OwnerDraw = True
        Me._menuTemplateTextSize.Shortcut = CType(resources.GetObject("mnuTemplateTextSize.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTemplateTextSize.ShowShortcut = CType(resources.GetObject("mnuTemplateTextSize.ShowShortcut"), Boolean)
        Me._menuTemplateTextSize.Text = resources.GetString("mnuTemplateTextSize.Text")
        Me._menuTemplateTextSize.Visible = CType(resources.GetObject("mnuTemplateTextSize.Visible"), Boolean)
        '
        '_menuTemplateTextSizeLarger
        '
        Me._menuTemplateTextSizeLarger.Enabled = CType(resources.GetObject("mnuTemplateTextSizeLarger.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTemplateTextSizeLarger, -1)
        Me._menuTemplateTextSizeLarger.Index = 0
        Me._menuTemplateTextSizeLarger.OwnerDraw = True
        Me._menuTemplateTextSizeLarger.Shortcut = CType(resources.GetObject("mnuTemplateTextSizeLarger.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTemplateTextSizeLarger.ShowShortcut = CType(resources.GetObject("mnuTemplateTextSizeLarger.ShowShortcut"), Boolean)
        Me._menuTemplateTextSizeLarger.Text = resources.GetString("mnuTemplateTextSizeLarger.Text")
        Me._menuTemplateTextSizeLarger.Visible = CType(resources.GetObject("mnuTemplateTextSizeLarger.Visible"), Boolean)
        '
        '_menuTemplateTextSizeSmaller
        '
        Me._menuTemplateTextSizeSmaller.Enabled = CType(resources.GetObject("mnuTemplateTextSizeSmaller.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTemplateTextSizeSmaller, -1)
        Me._menuTemplateTextSizeSmaller.Index = 1
        Me._menuTemplateTextSizeSmaller.OwnerDraw = True
        Me._menuTemplateTextSizeSmaller.Shortcut = CType(resources.GetObject("mnuTemplateTextSizeSmaller.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTemplateTextSizeSmaller.ShowShortcut = CType(resources.GetObject("mnuTemplateTextSizeSmaller.ShowShortcut"), Boolean)
        Me._menuTemplateTextSizeSmaller.Text = resources.GetString("mnuTemplateTextSizeSmaller.Text")
        Me._menuTemplateTextSizeSmaller.Visible = CType(resources.GetObject("mnuTemplateTextSizeSmaller.Visible"), Boolean)
        '
        '_menuTemplatesSeparator
        '
        Me._menuTemplatesSeparator.Enabled = CType(resources.GetObject("mnuTemplatesSep.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTemplatesSeparator, -1)
        Me._menuTemplatesSeparator.Index = 5
        Me._menuTemplatesSeparator.OwnerDraw = True
        Me._menuTemplatesSeparator.Shortcut = CType(resources.GetObject("mnuTemplatesSep.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTemplatesSeparator.ShowShortcut = CType(resources.GetObject("mnuTemplatesSep.ShowShortcut"), Boolean)
        Me._menuTemplatesSeparator.Text = resources.GetString("mnuTemplatesSep.Text")
        Me._menuTemplatesSeparator.Visible = CType(resources.GetObject("mnuTemplatesSep.Visible"), Boolean)
        '
        '_menuTools
        '
        Me._menuTools.Enabled = CType(resources.GetObject("mnuTools.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuTools, -1)
        Me._menuTools.Index = 7
        Me._menuTools.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuToolsSpelling, Me._menuToolsSeparatorTwo, Me._menuToolsRefresh, Me._menuToolsExpandAll, Me._menuToolsCollapseAll, Me._menuToolsSeparator, Me._menuToolsOptions})
        Me._menuTools.OwnerDraw = True
        Me._menuTools.Shortcut = CType(resources.GetObject("mnuTools.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuTools.ShowShortcut = CType(resources.GetObject("mnuTools.ShowShortcut"), Boolean)
        Me._menuTools.Text = resources.GetString("mnuTools.Text")
        Me._menuTools.Visible = CType(resources.GetObject("mnuTools.Visible"), Boolean)
        '
        '_menuToolsSpelling
        '
        Me._menuToolsSpelling.Enabled = CType(resources.GetObject("mnuToolsSpelling.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuToolsSpelling, -1)
        Me._menuToolsSpelling.Index = 0
        Me._menuToolsSpelling.OwnerDraw = True
        Me._menuToolsSpelling.Shortcut = CType(resources.GetObject("mnuToolsSpelling.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuToolsSpelling.ShowShortcut = CType(resources.GetObject("mnuToolsSpelling.ShowShortcut"), Boolean)
        Me._menuToolsSpelling.Text = resources.GetString("mnuToolsSpelling.Text")
        Me._menuToolsSpelling.Visible = CType(resources.GetObject("mnuToolsSpelling.Visible"), Boolean)
        '
        '_menuToolsSeparatorTwo
        '
        Me._menuToolsSeparatorTwo.Enabled = CType(resources.GetObject("MenuItem17.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuToolsSeparatorTwo, -1)
        Me._menuToolsSeparatorTwo.Index = 1
        Me._menuToolsSeparatorTwo.OwnerDraw = True
        Me._menuToolsSeparatorTwo.Shortcut = CType(resources.GetObject("MenuItem17.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuToolsSeparatorTwo.ShowShortcut = CType(resources.GetObject("MenuItem17.ShowShortcut"), Boolean)
        Me._menuToolsSeparatorTwo.Text = resources.GetString("MenuItem17.Text")
        Me._menuToolsSeparatorTwo.Visible = CType(resources.GetObject("MenuItem17.Visible"), Boolean)
        '
        '_menuToolsRefresh
        '
        Me._menuToolsRefresh.Enabled = CType(resources.GetObject("mnuToolsRefresh.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuToolsRefresh, -1)
        Me._menuToolsRefresh.Index = 2
        Me._menuToolsRefresh.OwnerDraw = True
        Me._menuToolsRefresh.Shortcut = CType(resources.GetObject("mnuToolsRefresh.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuToolsRefresh.ShowShortcut = CType(resources.GetObject("mnuToolsRefresh.ShowShortcut"), Boolean)
        Me._menuToolsRefresh.Text = resources.GetString("mnuToolsRefresh.Text")
        Me._menuToolsRefresh.Visible = CType(resources.GetObject("mnuToolsRefresh.Visible"), Boolean)
        '
        '_menuToolsExpandAll
        '
        Me._menuToolsExpandAll.Enabled = CType(resources.GetObject("mnuToolsExpandAll.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuToolsExpandAll, -1)
        Me._menuToolsExpandAll.Index = 3
        Me._menuToolsExpandAll.OwnerDraw = True
        Me._menuToolsExpandAll.Shortcut = CType(resources.GetObject("mnuToolsExpandAll.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuToolsExpandAll.ShowShortcut = CType(resources.GetObject("mnuToolsExpandAll.ShowShortcut"), Boolean)
        Me._menuToolsExpandAll.Text = resources.GetString("mnuToolsExpandAll.Text")
        Me._menuToolsExpandAll.Visible = CType(resources.GetObject("mnuToolsExpandAll.Visible"), Boolean)
        '
        '_menuToolsCollapseAll
        '
        Me._menuToolsCollapseAll.Enabled = CType(resources.GetObject("mnuToolsCollapseAll.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuToolsCollapseAll, -1)
        Me._menuToolsCollapseAll.Index = 4
        Me._menuToolsCollapseAll.OwnerDraw = True
        Me._menuToolsCollapseAll.Shortcut = CType(resources.GetObject("mnuToolsCollapseAll.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuToolsCollapseAll.ShowShortcut = CType(resources.GetObject("mnuToolsCollapseAll.ShowShortcut"), Boolean)
        Me._menuToolsCollapseAll.Text = resources.GetString("mnuToolsCollapseAll.Text")
        Me._menuToolsCollapseAll.Visible = CType(resources.GetObject("mnuToolsCollapseAll.Visible"), Boolean)
        '
        '_menuToolsSeparator
        '
        Me._menuToolsSeparator.Enabled = CType(resources.GetObject("MenuItem13.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuToolsSeparator, -1)
        Me._menuToolsSeparator.Index = 5
        Me._menuToolsSeparator.OwnerDraw = True
        Me._menuToolsSeparator.Shortcut = CType(resources.GetObject("MenuItem13.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuToolsSeparator.ShowShortcut = CType(resources.GetObject("MenuItem13.ShowShortcut"), Boolean)
        Me._menuToolsSeparator.Text = resources.GetString("MenuItem13.Text")
        Me._menuToolsSeparator.Visible = CType(resources.GetObject("MenuItem13.Visible"), Boolean)
        '
        '_menuToolsOptions
        '
        Me._menuToolsOptions.Enabled = CType(resources.GetObject("mnuToolsOptions.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuToolsOptions, -1)
        Me._menuToolsOptions.Index = 6
        Me._menuToolsOptions.OwnerDraw = True
        Me._menuToolsOptions.Shortcut = CType(resources.GetObject("mnuToolsOptions.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuToolsOptions.ShowShortcut = CType(resources.GetObject("mnuToolsOptions.ShowShortcut"), Boolean)
        Me._menuToolsOptions.Text = resources.GetString("mnuToolsOptions.Text")
        Me._menuToolsOptions.Visible = CType(resources.GetObject("mnuToolsOptions.Visible"), Boolean)
        '
        '_menuHelp
        '
        Me._menuHelp.Enabled = CType(resources.GetObject("mnuHelp.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelp, -1)
        Me._menuHelp.Index = 8
        Me._menuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuHelpTopics, Me._menuHelpGettingStarted, Me._menuHelpSeparatorTwo, Me._menuHelpStartup, Me._menuHelpCheckForUpdates, Me._menuHelpInstallPack, Me._menuHelpSupport, Me._menuHelpSeparator, Me._menuHelpBuy, Me._menuHelpTipOfDay, Me._menuHelpSubscribe, Me._menuHelpEnterCode, Me._menuHelpSeparatorThree, Me._menuHelpLicense, Me._menuHelpAbout})
        Me._menuHelp.OwnerDraw = True
        Me._menuHelp.Shortcut = CType(resources.GetObject("mnuHelp.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelp.ShowShortcut = CType(resources.GetObject("mnuHelp.ShowShortcut"), Boolean)
        Me._menuHelp.Text = resources.GetString("mnuHelp.Text")
        Me._menuHelp.Visible = CType(resources.GetObject("mnuHelp.Visible"), Boolean)
        '
        '_menuHelpTopics
        '
        Me._menuHelpTopics.Enabled = CType(resources.GetObject("mnuHelpTopics.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpTopics, -1)
        Me._menuHelpTopics.Index = 0
        Me._menuHelpTopics.OwnerDraw = True
        Me._menuHelpTopics.Shortcut = CType(resources.GetObject("mnuHelpTopics.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpTopics.ShowShortcut = CType(resources.GetObject("mnuHelpTopics.ShowShortcut"), Boolean)
        Me._menuHelpTopics.Text = resources.GetString("mnuHelpTopics.Text")
        Me._menuHelpTopics.Visible = CType(resources.GetObject("mnuHelpTopics.Visible"), Boolean)
        '
        '_menuHelpGettingStarted
        '
        Me._menuHelpGettingStarted.Enabled = CType(resources.GetObject("mnuHelpGettingStarted.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpGettingStarted, -1)
        Me._menuHelpGettingStarted.Index = 1
        Me._menuHelpGettingStarted.OwnerDraw = True
        Me._menuHelpGettingStarted.Shortcut = CType(resources.GetObject("mnuHelpGettingStarted.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpGettingStarted.ShowShortcut = CType(resources.GetObject("mnuHelpGettingStarted.ShowShortcut"), Boolean)
        Me._menuHelpGettingStarted.Text = resources.GetString("mnuHelpGettingStarted.Text")
        Me._menuHelpGettingStarted.Visible = CType(resources.GetObject("mnuHelpGettingStarted.Visible"), Boolean)
        '
        '_menuHelpSeparatorTwo
        '
        Me._menuHelpSeparatorTwo.Enabled = CType(resources.GetObject("MenuItem1.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpSeparatorTwo, -1)
        Me._menuHelpSeparatorTwo.Index = 2
        Me._menuHelpSeparatorTwo.OwnerDraw = True
        Me._menuHelpSeparatorTwo.Shortcut = CType(resources.GetObject("MenuItem1.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpSeparatorTwo.ShowShortcut = CType(resources.GetObject("MenuItem1.ShowShortcut"), Boolean)
        Me._menuHelpSeparatorTwo.Text = resources.GetString("MenuItem1.Text")
        Me._menuHelpSeparatorTwo.Visible = CType(resources.GetObject("MenuItem1.Visible"), Boolean)
        '
        '_menuHelpStartup
        '
        Me._menuHelpStartup.Enabled = CType(resources.GetObject("mnuHelpStartup.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpStartup, -1)
        Me._menuHelpStartup.Index = 3
        Me._menuHelpStartup.OwnerDraw = True
        Me._menuHelpStartup.Shortcut = CType(resources.GetObject("mnuHelpStartup.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpStartup.ShowShortcut = CType(resources.GetObject("mnuHelpStartup.ShowShortcut"), Boolean)
        Me._menuHelpStartup.Text = resources.GetString("mnuHelpStartup.Text")
        Me._menuHelpStartup.Visible = CType(resources.GetObject("mnuHelpStartup.Visible"), Boolean)
        '
        '_menuHelpCheckForUpdates
        '
        Me._menuHelpCheckForUpdates.Enabled = CType(resources.GetObject("mnuHelpCFU.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpCheckForUpdates, -1)
        Me._menuHelpCheckForUpdates.Index = 4
        Me._menuHelpCheckForUpdates.OwnerDraw = True
        Me._menuHelpCheckForUpdates.Shortcut = CType(resources.GetObject("mnuHelpCFU.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpCheckForUpdates.ShowShortcut = CType(resources.GetObject("mnuHelpCFU.ShowShortcut"), Boolean)
        Me._menuHelpCheckForUpdates.Text = resources.GetString("mnuHelpCFU.Text")
        Me._menuHelpCheckForUpdates.Visible = CType(resources.GetObject("mnuHelpCFU.Visible"), Boolean)
        '
        '_menuHelpInstallPack
        '
        Me._menuHelpInstallPack.Enabled = CType(resources.GetObject("mnuHelpInstallPack.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpInstallPack, -1)
        Me._menuHelpInstallPack.Index = 5
        Me._menuHelpInstallPack.OwnerDraw = True
        Me._menuHelpInstallPack.Shortcut = CType(resources.GetObject("mnuHelpInstallPack.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpInstallPack.ShowShortcut = CType(resources.GetObject("mnuHelpInstallPack.ShowShortcut"), Boolean)
        Me._menuHelpInstallPack.Text = resources.GetString("mnuHelpInstallPack.Text")
        Me._menuHelpInstallPack.Visible = CType(resources.GetObject("mnuHelpInstallPack.Visible"), Boolean)
        '
        '_menuHelpSupport
        '
        Me._menuHelpSupport.Enabled = CType(resources.GetObject("mnuHelpSupport.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpSupport, -1)
        Me._menuHelpSupport.Index = 6
        Me._menuHelpSupport.OwnerDraw = True
        Me._menuHelpSupport.Shortcut = CType(resources.GetObject("mnuHelpSupport.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpSupport.ShowShortcut = CType(resources.GetObject("mnuHelpSupport.ShowShortcut"), Boolean)
        Me._menuHelpSupport.Text = resources.GetString("mnuHelpSupport.Text")
        Me._menuHelpSupport.Visible = CType(resources.GetObject("mnuHelpSupport.Visible"), Boolean)
        '
        '_menuHelpSeparator
        '
        Me._menuHelpSeparator.Enabled = CType(resources.GetObject("MenuItem9.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpSeparator, -1)
        Me._menuHelpSeparator.Index = 7
        Me._menuHelpSeparator.OwnerDraw = True
        Me._menuHelpSeparator.Shortcut = CType(resources.GetObject("MenuItem9.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpSeparator.ShowShortcut = CType(resources.GetObject("MenuItem9.ShowShortcut"), Boolean)
        Me._menuHelpSeparator.Text = resources.GetString("MenuItem9.Text")
        Me._menuHelpSeparator.Visible = CType(resources.GetObject("MenuItem9.Visible"), Boolean)
        '
        '_menuHelpBuy
        '
        Me._menuHelpBuy.Enabled = CType(resources.GetObject("mnuHelpBuy.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpBuy, -1)
        Me._menuHelpBuy.Index = 8
        Me._menuHelpBuy.OwnerDraw = True
        Me._menuHelpBuy.Shortcut = CType(resources.GetObject("mnuHelpBuy.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpBuy.ShowShortcut = CType(resources.GetObject("mnuHelpBuy.ShowShortcut"), Boolean)
        Me._menuHelpBuy.Text = resources.GetString("mnuHelpBuy.Text")
        Me._menuHelpBuy.Visible = CType(resources.GetObject("mnuHelpBuy.Visible"), Boolean)
        '
        '_menuHelpTipOfDay
        '
        Me._menuHelpTipOfDay.Enabled = CType(resources.GetObject("mnuHelpTipDay.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpTipOfDay, -1)
        Me._menuHelpTipOfDay.Index = 9
        Me._menuHelpTipOfDay.OwnerDraw = True
        Me._menuHelpTipOfDay.Shortcut = CType(resources.GetObject("mnuHelpTipDay.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpTipOfDay.ShowShortcut = CType(resources.GetObject("mnuHelpTipDay.ShowShortcut"), Boolean)
        Me._menuHelpTipOfDay.Text = resources.GetString("mnuHelpTipDay.Text")
        Me._menuHelpTipOfDay.Visible = CType(resources.GetObject("mnuHelpTipDay.Visible"), Boolean)
        '
        '_menuHelpSubscribe
        '
        Me._menuHelpSubscribe.Enabled = CType(resources.GetObject("mnuHelpSubscribe.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpSubscribe, -1)
        Me._menuHelpSubscribe.Index = 10
        Me._menuHelpSubscribe.OwnerDraw = True
        Me._menuHelpSubscribe.Shortcut = CType(resources.GetObject("mnuHelpSubscribe.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpSubscribe.ShowShortcut = CType(resources.GetObject("mnuHelpSubscribe.ShowShortcut"), Boolean)
        Me._menuHelpSubscribe.Text = resources.GetString("mnuHelpSubscribe.Text")
        Me._menuHelpSubscribe.Visible = CType(resources.GetObject("mnuHelpSubscribe.Visible"), Boolean)
        '
        '_menuHelpEnterCode
        '
        Me._menuHelpEnterCode.Enabled = CType(resources.GetObject("mnuHelpEnterCode.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpEnterCode, -1)
        Me._menuHelpEnterCode.Index = 11
        Me._menuHelpEnterCode.OwnerDraw = True
        Me._menuHelpEnterCode.Shortcut = CType(resources.GetObject("mnuHelpEnterCode.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpEnterCode.ShowShortcut = CType(resources.GetObject("mnuHelpEnterCode.ShowShortcut"), Boolean)
        Me._menuHelpEnterCode.Text = resources.GetString("mnuHelpEnterCode.Text")
        Me._menuHelpEnterCode.Visible = CType(resources.GetObject("mnuHelpEnterCode.Visible"), Boolean)
        '
        '_menuHelpSeparatorThree
        '
        Me._menuHelpSeparatorThree.Enabled = CType(resources.GetObject("MenuItem6.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpSeparatorThree, -1)
        Me._menuHelpSeparatorThree.Index = 12
        Me._menuHelpSeparatorThree.OwnerDraw = True
        Me._menuHelpSeparatorThree.Shortcut = CType(resources.GetObject("MenuItem6.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpSeparatorThree.ShowShortcut = CType(resources.GetObject("MenuItem6.ShowShortcut"), Boolean)
        Me._menuHelpSeparatorThree.Text = resources.GetString("MenuItem6.Text")
        Me._menuHelpSeparatorThree.Visible = CType(resources.GetObject("MenuItem6.Visible"), Boolean)
        '
        '_menuHelpLicense
        '
        Me._menuHelpLicense.Enabled = CType(resources.GetObject("mnuHelpLicense.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpLicense, -1)
        Me._menuHelpLicense.Index = 13
        Me._menuHelpLicense.OwnerDraw = True
        Me._menuHelpLicense.Shortcut = CType(resources.GetObject("mnuHelpLicense.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpLicense.ShowShortcut = CType(resources.GetObject("mnuHelpLicense.ShowShortcut"), Boolean)
        Me._menuHelpLicense.Text = resources.GetString("mnuHelpLicense.Text")
        Me._menuHelpLicense.Visible = CType(resources.GetObject("mnuHelpLicense.Visible"), Boolean)
        '
        '_menuHelpAbout
        '
        Me._menuHelpAbout.Enabled = CType(resources.GetObject("mnuHelpAbout.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHelpAbout, -1)
        Me._menuHelpAbout.Index = 14
        Me._menuHelpAbout.OwnerDraw = True
        Me._menuHelpAbout.Shortcut = CType(resources.GetObject("mnuHelpAbout.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHelpAbout.ShowShortcut = CType(resources.GetObject("mnuHelpAbout.ShowShortcut"), Boolean)
        Me._menuHelpAbout.Text = resources.GetString("mnuHelpAbout.Text")
        Me._menuHelpAbout.Visible = CType(resources.GetObject("mnuHelpAbout.Visible"), Boolean)
        '
        '_menuBookmarksAdd
        '
        Me._menuBookmarksAdd.Enabled = CType(resources.GetObject("mnuBookmarksAdd.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuBookmarksAdd, -1)
        Me._menuBookmarksAdd.Index = -1
        Me._menuBookmarksAdd.OwnerDraw = True
        Me._menuBookmarksAdd.Shortcut = CType(resources.GetObject("mnuBookmarksAdd.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuBookmarksAdd.ShowShortcut = CType(resources.GetObject("mnuBookmarksAdd.ShowShortcut"), Boolean)
        Me._menuBookmarksAdd.Text = resources.GetString("mnuBookmarksAdd.Text")
        Me._menuBookmarksAdd.Visible = CType(resources.GetObject("mnuBookmarksAdd.Visible"), Boolean)
        '
        '_menuBookmarksRemove
        '
        Me._menuBookmarksRemove.Enabled = CType(resources.GetObject("mnuBookmarksRemove.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuBookmarksRemove, -1)
        Me._menuBookmarksRemove.Index = -1
        Me._menuBookmarksRemove.OwnerDraw = True
        Me._menuBookmarksRemove.Shortcut = CType(resources.GetObject("mnuBookmarksRemove.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuBookmarksRemove.ShowShortcut = CType(resources.GetObject("mnuBookmarksRemove.ShowShortcut"), Boolean)
        Me._menuBookmarksRemove.Text = resources.GetString("mnuBookmarksRemove.Text")
        Me._menuBookmarksRemove.Visible = CType(resources.GetObject("mnuBookmarksRemove.Visible"), Boolean)
        '
        '_menuBookmarksSeparator
        '
        Me._menuBookmarksSeparator.Enabled = CType(resources.GetObject("MenuItem19.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuBookmarksSeparator, -1)
        Me._menuBookmarksSeparator.Index = -1
        Me._menuBookmarksSeparator.OwnerDraw = True
        Me._menuBookmarksSeparator.Shortcut = CType(resources.GetObject("MenuItem19.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuBookmarksSeparator.ShowShortcut = CType(resources.GetObject("MenuItem19.ShowShortcut"), Boolean)
        Me._menuBookmarksSeparator.Text = resources.GetString("MenuItem19.Text")
        Me._menuBookmarksSeparator.Visible = CType(resources.GetObject("MenuItem19.Visible"), Boolean)
        '
        'PaneSplitter
        '
        Me.PaneSplitter.AccessibleDescription = CType(resources.GetObject("Splitter1.AccessibleDescription"), String)
        Me.PaneSplitter.AccessibleName = CType(resources.GetObject("Splitter1.AccessibleName"), String)
        Me.PaneSplitter.Anchor = CType(resources.GetObject("Splitter1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PaneSplitter.BackgroundImage = CType(resources.GetObject("Splitter1.BackgroundImage"), System.Drawing.Image)
        Me.PaneSplitter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PaneSplitter.Dock = CType(resources.GetObject("Splitter1.Dock"), System.Windows.Forms.DockStyle)
        Me.PaneSplitter.Enabled = CType(resources.GetObject("Splitter1.Enabled"), Boolean)
        Me.PaneSplitter.Font = CType(resources.GetObject("Splitter1.Font"), System.Drawing.Font)
        Me.PaneSplitter.ImeMode = CType(resources.GetObject("Splitter1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PaneSplitter.Location = CType(resources.GetObject("Splitter1.Location"), System.Drawing.Point)
        Me.PaneSplitter.MinExtra = CType(resources.GetObject("Splitter1.MinExtra"), Integer)
        Me.PaneSplitter.MinSize = CType(resources.GetObject("Splitter1.MinSize"), Integer)
        Me.PaneSplitter.Name = "Splitter1"
        Me.PaneSplitter.RightToLeft = CType(resources.GetObject("Splitter1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PaneSplitter.Size = CType(resources.GetObject("Splitter1.Size"), System.Drawing.Size)
        Me.PaneSplitter.TabIndex = CType(resources.GetObject("Splitter1.TabIndex"), Integer)
        Me.PaneSplitter.TabStop = False
        Me.HintToolTip.SetToolTip(Me.PaneSplitter, resources.GetString("Splitter1.ToolTip"))
        Me.PaneSplitter.Visible = CType(resources.GetObject("Splitter1.Visible"), Boolean)
        '
        '_timer
        '
        Me._timer.Interval = 700
        '
        '_secondaryEditor
        '
        Me._secondaryEditor.AccessibleDescription = CType(resources.GetObject("RichTextBox2.AccessibleDescription"), String)
        Me._secondaryEditor.AccessibleName = CType(resources.GetObject("RichTextBox2.AccessibleName"), String)
        Me._secondaryEditor.Anchor = CType(resources.GetObject("RichTextBox2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me._secondaryEditor.AutoSize = CType(resources.GetObject("RichTextBox2.AutoSize"), Boolean)
        Me._secondaryEditor.BackgroundImage = CType(resources.GetObject("RichTextBox2.BackgroundImage"), System.Drawing.Image)
        Me._secondaryEditor.BulletIndent = CType(resources.GetObject("RichTextBox2.BulletIndent"), Integer)
        Me._secondaryEditor.Dock = CType(resources.GetObject("RichTextBox2.Dock"), System.Windows.Forms.DockStyle)
        Me._secondaryEditor.Enabled = CType(resources.GetObject("RichTextBox2.Enabled"), Boolean)
        Me._secondaryEditor.Font = CType(resources.GetObject("RichTextBox2.Font"), System.Drawing.Font)
        Me._secondaryEditor.ImeMode = CType(resources.GetObject("RichTextBox2.ImeMode"), System.Windows.Forms.ImeMode)
        Me._secondaryEditor.Location = CType(resources.GetObject("RichTextBox2.Location"), System.Drawing.Point)
        Me._secondaryEditor.MaxLength = CType(resources.GetObject("RichTextBox2.MaxLength"), Integer)
        Me._secondaryEditor.Multiline = CType(resources.GetObject("RichTextBox2.Multiline"), Boolean)
        Me._secondaryEditor.Name = "RichTextBox2"
        Me._secondaryEditor.RightMargin = CType(resources.GetObject("RichTextBox2.RightMargin"), Integer)
        Me._secondaryEditor.RightToLeft = CType(resources.GetObject("RichTextBox2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me._secondaryEditor.ScrollBars = CType(resources.GetObject("RichTextBox2.ScrollBars"), System.Windows.Forms.RichTextBoxScrollBars)
        Me._secondaryEditor.Size = CType(resources.GetObject("RichTextBox2.Size"), System.Drawing.Size)
        Me._secondaryEditor.TabIndex = CType(resources.GetObject("RichTextBox2.TabIndex"), Integer)
        Me._secondaryEditor.Text = resources.GetString("RichTextBox2.Text")
        Me.HintToolTip.SetToolTip(Me._secondaryEditor, resources.GetString("RichTextBox2.ToolTip"))
        Me._secondaryEditor.Visible = CType(resources.GetObject("RichTextBox2.Visible"), Boolean)
        Me._secondaryEditor.WordWrap = CType(resources.GetObject("RichTextBox2.WordWrap"), Boolean)
        Me._secondaryEditor.ZoomFactor = CType(resources.GetObject("RichTextBox2.ZoomFactor"), Single)
        '
        'StatusBarControl
        '
        Me.StatusBarControl.AccessibleDescription = CType(resources.GetObject("StatusBar1.AccessibleDescription"), String)
        Me.StatusBarControl.AccessibleName = CType(resources.GetObject("StatusBar1.AccessibleName"), String)
        Me.StatusBarControl.Anchor = CType(resources.GetObject("StatusBar1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.StatusBarControl.BackgroundImage = CType(resources.GetObject("StatusBar1.BackgroundImage"), System.Drawing.Image)
        Me.StatusBarControl.Dock = CType(resources.GetObject("StatusBar1.Dock"), System.Windows.Forms.DockStyle)
        Me.StatusBarControl.Enabled = CType(resources.GetObject("StatusBar1.Enabled"), Boolean)
        Me.StatusBarControl.Font = CType(resources.GetObject("StatusBar1.Font"), System.Drawing.Font)
        Me.StatusBarControl.ImeMode = CType(resources.GetObject("StatusBar1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.StatusBarControl.Location = CType(resources.GetObject("StatusBar1.Location"), System.Drawing.Point)
        Me.StatusBarControl.Name = "StatusBar1"
        Me.StatusBarControl.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me._systemStatusPanel})
        Me.StatusBarControl.RightToLeft = CType(resources.GetObject("StatusBar1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StatusBarControl.ShowPanels = True
        Me.StatusBarControl.Size = CType(resources.GetObject("StatusBar1.Size"), System.Drawing.Size)
        Me.StatusBarControl.TabIndex = CType(resources.GetObject("StatusBar1.TabIndex"), Integer)
        Me.StatusBarControl.Text = resources.GetString("StatusBar1.Text")
        Me.HintToolTip.SetToolTip(Me.StatusBarControl, resources.GetString("StatusBar1.ToolTip"))
        Me.StatusBarControl.Visible = CType(resources.GetObject("StatusBar1.Visible"), Boolean)
        '
        '_systemStatusPanel
        '
        Me._systemStatusPanel.Alignment = CType(resources.GetObject("SystemStatusPanel.Alignment"), System.Windows.Forms.HorizontalAlignment)
        Me._systemStatusPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me._systemStatusPanel.Icon = CType(resources.GetObject("SystemStatusPanel.Icon"), System.Drawing.Icon)
        Me._systemStatusPanel.MinWidth = CType(resources.GetObject("SystemStatusPanel.MinWidth"), Integer)
        Me._systemStatusPanel.Text = resources.GetString("SystemStatusPanel.Text")
        Me._systemStatusPanel.ToolTipText = resources.GetString("SystemStatusPanel.ToolTipText")
        Me._systemStatusPanel.Width = CType(resources.GetObject("SystemStatusPanel.Width"), Integer)
        '
        'BrowserHost
        '
        Me.BrowserHost.AccessibleDescription = CType(resources.GetObject("AxWebBrowser1.AccessibleDescription"), String)
        Me.BrowserHost.AccessibleName = CType(resources.GetObject("AxWebBrowser1.AccessibleName"), String)
        Me.BrowserHost.Anchor = CType(resources.GetObject("AxWebBrowser1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.BrowserHost.AutoScroll = CType(resources.GetObject("AxWebBrowser1.AutoScroll"), Boolean)
        Me.BrowserHost.AutoScrollMargin = CType(resources.GetObject("AxWebBrowser1.AutoScrollMargin"), System.Drawing.Size)
        Me.BrowserHost.AutoScrollMinSize = CType(resources.GetObject("AxWebBrowser1.AutoScrollMinSize"), System.Drawing.Size)
        Me.BrowserHost.BackgroundImage = CType(resources.GetObject("AxWebBrowser1.BackgroundImage"), System.Drawing.Image)
        Me.BrowserHost.BrowserContextMenu = False
        Me.BrowserHost.ContextMenu = Me._contextMenuHtml
        Me.BrowserHost.Dock = CType(resources.GetObject("AxWebBrowser1.Dock"), System.Windows.Forms.DockStyle)
        Me.BrowserHost.Enabled = CType(resources.GetObject("AxWebBrowser1.Enabled"), Boolean)
        Me.BrowserHost.Font = CType(resources.GetObject("AxWebBrowser1.Font"), System.Drawing.Font)
        Me.BrowserHost.ImeMode = CType(resources.GetObject("AxWebBrowser1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.BrowserHost.Location = CType(resources.GetObject("AxWebBrowser1.Location"), System.Drawing.Point)
        Me.BrowserHost.Name = "AxWebBrowser1"
        Me.BrowserHost.RightToLeft = CType(resources.GetObject("AxWebBrowser1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.BrowserHost.Size = CType(resources.GetObject("AxWebBrowser1.Size"), System.Drawing.Size)
        Me.BrowserHost.TabIndex = CType(resources.GetObject("AxWebBrowser1.TabIndex"), Integer)
        Me.HintToolTip.SetToolTip(Me.BrowserHost, resources.GetString("AxWebBrowser1.ToolTip"))
        Me.BrowserHost.Visible = CType(resources.GetObject("AxWebBrowser1.Visible"), Boolean)
        '
        '_fieldLineTextBox
        '
        Me._fieldLineTextBox.AccessibleDescription = CType(resources.GetObject("txtFieldLine.AccessibleDescription"), String)
        Me._fieldLineTextBox.AccessibleName = CType(resources.GetObject("txtFieldLine.AccessibleName"), String)
        Me._fieldLineTextBox.Anchor = CType(resources.GetObject("txtFieldLine.Anchor"), System.Windows.Forms.AnchorStyles)
        Me._fieldLineTextBox.AutoSize = CType(resources.GetObject("txtFieldLine.AutoSize"), Boolean)
        Me._fieldLineTextBox.BackgroundImage = CType(resources.GetObject("txtFieldLine.BackgroundImage"), System.Drawing.Image)
        Me._fieldLineTextBox.Dock = CType(resources.GetObject("txtFieldLine.Dock"), System.Windows.Forms.DockStyle)
        Me._fieldLineTextBox.Enabled = CType(resources.GetObject("txtFieldLine.Enabled"), Boolean)
        Me._fieldLineTextBox.Font = CType(resources.GetObject("txtFieldLine.Font"), System.Drawing.Font)
        Me._fieldLineTextBox.ImeMode = CType(resources.GetObject("txtFieldLine.ImeMode"), System.Windows.Forms.ImeMode)
        Me._fieldLineTextBox.Location = CType(resources.GetObject("txtFieldLine.Location"), System.Drawing.Point)
        Me._fieldLineTextBox.MaxLength = CType(resources.GetObject("txtFieldLine.MaxLength"), Integer)
        Me._fieldLineTextBox.Multiline = CType(resources.GetObject("txtFieldLine.Multiline"), Boolean)
        Me._fieldLineTextBox.Name = "txtFieldLine"
        Me._fieldLineTextBox.PasswordChar = CType(resources.GetObject("txtFieldLine.PasswordChar"), Char)
        Me._fieldLineTextBox.RightToLeft = CType(resources.GetObject("txtFieldLine.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me._fieldLineTextBox.ScrollBars = CType(resources.GetObject("txtFieldLine.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me._fieldLineTextBox.Size = CType(resources.GetObject("txtFieldLine.Size"), System.Drawing.Size)
        Me._fieldLineTextBox.TabIndex = CType(resources.GetObject("txtFieldLine.TabIndex"), Integer)
        Me._fieldLineTextBox.Text = resources.GetString("txtFieldLine.Text")
        Me._fieldLineTextBox.TextAlign = CType(resources.GetObject("txtFieldLine.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.HintToolTip.SetToolTip(Me._fieldLineTextBox, resources.GetString("txtFieldLine.ToolTip"))
        Me._fieldLineTextBox.Visible = CType(resources.GetObject("txtFieldLine.Visible"), Boolean)
        Me._fieldLineTextBox.WordWrap = CType(resources.GetObject("txtFieldLine.WordWrap"), Boolean)
        '
        'FontFamilyComboBox
        '
        Me.FontFamilyComboBox.AccessibleDescription = CType(resources.GetObject("cboFontName.AccessibleDescription"), String)
        Me.FontFamilyComboBox.AccessibleName = CType(resources.GetObject("cboFontName.AccessibleName"), String)
        Me.FontFamilyComboBox.Anchor = CType(resources.GetObject("cboFontName.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FontFamilyComboBox.BackgroundImage = CType(resources.GetObject("cboFontName.BackgroundImage"), System.Drawing.Image)
        Me.FontFamilyComboBox.Dock = CType(resources.GetObject("cboFontName.Dock"), System.Windows.Forms.DockStyle)
        Me.FontFamilyComboBox.Enabled = CType(resources.GetObject("cboFontName.Enabled"), Boolean)
        Me.FontFamilyComboBox.Font = CType(resources.GetObject("cboFontName.Font"), System.Drawing.Font)
        Me.FontFamilyComboBox.ImeMode = CType(resources.GetObject("cboFontName.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FontFamilyComboBox.IntegralHeight = CType(resources.GetObject("cboFontName.IntegralHeight"), Boolean)
        Me.FontFamilyComboBox.ItemHeight = CType(resources.GetObject("cboFontName.ItemHeight"), Integer)
        Me.FontFamilyComboBox.Location = CType(resources.GetObject("cboFontName.Location"), System.Drawing.Point)
        Me.FontFamilyComboBox.MaxDropDownItems = CType(resources.GetObject("cboFontName.MaxDropDownItems"), Integer)
        Me.FontFamilyComboBox.MaxLength = CType(resources.GetObject("cboFontName.MaxLength"), Integer)
        Me.FontFamilyComboBox.Name = "cboFontName"
        Me.FontFamilyComboBox.RightToLeft = CType(resources.GetObject("cboFontName.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FontFamilyComboBox.Size = CType(resources.GetObject("cboFontName.Size"), System.Drawing.Size)
        Me.FontFamilyComboBox.TabIndex = CType(resources.GetObject("cboFontName.TabIndex"), Integer)
        Me.FontFamilyComboBox.Text = resources.GetString("cboFontName.Text")
        Me.HintToolTip.SetToolTip(Me.FontFamilyComboBox, resources.GetString("cboFontName.ToolTip"))
        Me.FontFamilyComboBox.Visible = CType(resources.GetObject("cboFontName.Visible"), Boolean)
        '
        'FontSizeComboBox
        '
        Me.FontSizeComboBox.AccessibleDescription = CType(resources.GetObject("cboFontSize.AccessibleDescription"), String)
        Me.FontSizeComboBox.AccessibleName = CType(resources.GetObject("cboFontSize.AccessibleName"), String)
        Me.FontSizeComboBox.Anchor = CType(resources.GetObject("cboFontSize.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.FontSizeComboBox.BackgroundImage = CType(resources.GetObject("cboFontSize.BackgroundImage"), System.Drawing.Image)
        Me.FontSizeComboBox.Dock = CType(resources.GetObject("cboFontSize.Dock"), System.Windows.Forms.DockStyle)
        Me.FontSizeComboBox.Enabled = CType(resources.GetObject("cboFontSize.Enabled"), Boolean)
        Me.FontSizeComboBox.Font = CType(resources.GetObject("cboFontSize.Font"), System.Drawing.Font)
        Me.FontSizeComboBox.ImeMode = CType(resources.GetObject("cboFontSize.ImeMode"), System.Windows.Forms.ImeMode)
        Me.FontSizeComboBox.IntegralHeight = CType(resources.GetObject("cboFontSize.IntegralHeight"), Boolean)
        Me.FontSizeComboBox.ItemHeight = CType(resources.GetObject("cboFontSize.ItemHeight"), Integer)
        Me.FontSizeComboBox.Location = CType(resources.GetObject("cboFontSize.Location"), System.Drawing.Point)
        Me.FontSizeComboBox.MaxDropDownItems = CType(resources.GetObject("cboFontSize.MaxDropDownItems"), Integer)
        Me.FontSizeComboBox.MaxLength = CType(resources.GetObject("cboFontSize.MaxLength"), Integer)
        Me.FontSizeComboBox.Name = "cboFontSize"
        Me.FontSizeComboBox.RightToLeft = CType(resources.GetObject("cboFontSize.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.FontSizeComboBox.Size = CType(resources.GetObject("cboFontSize.Size"), System.Drawing.Size)
        Me.FontSizeComboBox.TabIndex = CType(resources.GetObject("cboFontSize.TabIndex"), Integer)
        Me.FontSizeComboBox.Text = resources.GetString("cboFontSize.Text")
        Me.HintToolTip.SetToolTip(Me.FontSizeComboBox, resources.GetString("cboFontSize.ToolTip"))
        Me.FontSizeComboBox.Visible = CType(resources.GetObject("cboFontSize.Visible"), Boolean)
        '
        'ToolCoolbar
        '
        Me.ToolCoolbar.AccessibleDescription = CType(resources.GetObject("tbCoolbar.AccessibleDescription"), String)
        Me.ToolCoolbar.AccessibleName = CType(resources.GetObject("tbCoolbar.AccessibleName"), String)
        Me.ToolCoolbar.Anchor = CType(resources.GetObject("tbCoolbar.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ToolCoolbar.AutoScroll = CType(resources.GetObject("tbCoolbar.AutoScroll"), Boolean)
        Me.ToolCoolbar.AutoScrollMargin = CType(resources.GetObject("tbCoolbar.AutoScrollMargin"), System.Drawing.Size)
        Me.ToolCoolbar.AutoScrollMinSize = CType(resources.GetObject("tbCoolbar.AutoScrollMinSize"), System.Drawing.Size)
        Me.ToolCoolbar.BackgroundImage = CType(resources.GetObject("tbCoolbar.BackgroundImage"), System.Drawing.Image)
        Me.ToolCoolbar.Band1Image = Nothing
        Me.ToolCoolbar.Band2Image = Nothing
        Me.ToolCoolbar.Band3Image = Nothing
        Me.ToolCoolbar.BandHeight = 0
        Me.ToolCoolbar.Dock = CType(resources.GetObject("tbCoolbar.Dock"), System.Windows.Forms.DockStyle)
        Me.ToolCoolbar.DontDrawShadow = False
        Me.ToolCoolbar.Enabled = CType(resources.GetObject("tbCoolbar.Enabled"), Boolean)
        Me.ToolCoolbar.Font = CType(resources.GetObject("tbCoolbar.Font"), System.Drawing.Font)
        Me.ToolCoolbar.ImeMode = CType(resources.GetObject("tbCoolbar.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ToolCoolbar.Location = CType(resources.GetObject("tbCoolbar.Location"), System.Drawing.Point)
        Me.ToolCoolbar.MaxVerticalBands = 1
        Me.ToolCoolbar.Name = "tbCoolbar"
        Me.ToolCoolbar.RightToLeft = CType(resources.GetObject("tbCoolbar.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ToolCoolbar.Size = CType(resources.GetObject("tbCoolbar.Size"), System.Drawing.Size)
        Me.ToolCoolbar.TabIndex = CType(resources.GetObject("tbCoolbar.TabIndex"), Integer)
        Me.HintToolTip.SetToolTip(Me.ToolCoolbar, resources.GetString("tbCoolbar.ToolTip"))
        Me.ToolCoolbar.Visible = CType(resources.GetObject("tbCoolbar.Visible"), Boolean)
        '
        '_searchComboBox
        '
        Me._searchComboBox.AccessibleDescription = CType(resources.GetObject("cboSearchTool.AccessibleDescription"), String)
        Me._searchComboBox.AccessibleName = CType(resources.GetObject("cboSearchTool.AccessibleName"), String)
        Me._searchComboBox.Anchor = CType(resources.GetObject("cboSearchTool.Anchor"), System.Windows.Forms.AnchorStyles)
        Me._searchComboBox.BackgroundImage = CType(resources.GetObject("cboSearchTool.BackgroundImage"), System.Drawing.Image)
        Me._searchComboBox.Dock = CType(resources.GetObject("cboSearchTool.Dock"), System.Windows.Forms.DockStyle)
        Me._searchComboBox.Enabled = CType(resources.GetObject("cboSearchTool.Enabled"), Boolean)
        Me._searchComboBox.Font = CType(resources.GetObject("cboSearchTool.Font"), System.Drawing.Font)
        Me._searchComboBox.ImeMode = CType(resources.GetObject("cboSearchTool.ImeMode"), System.Windows.Forms.ImeMode)
        Me._searchComboBox.IntegralHeight = CType(resources.GetObject("cboSearchTool.IntegralHeight"), Boolean)
        Me._searchComboBox.ItemHeight = CType(resources.GetObject("cboSearchTool.ItemHeight"), Integer)
        Me._searchComboBox.Location = CType(resources.GetObject("cboSearchTool.Location"), System.Drawing.Point)
        Me._searchComboBox.MaxDropDownItems = CType(resources.GetObject("cboSearchTool.MaxDropDownItems"), Integer)
        Me._searchComboBox.MaxLength = CType(resources.GetObject("cboSearchTool.MaxLength"), Integer)
        Me._searchComboBox.Name = "cboSearchTool"
        Me._searchComboBox.RightToLeft = CType(resources.GetObject("cboSearchTool.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me._searchComboBox.Size = CType(resources.GetObject("cboSearchTool.Size"), System.Drawing.Size)
        Me._searchComboBox.TabIndex = CType(resources.GetObject("cboSearchTool.TabIndex"), Integer)
        Me._searchComboBox.Text = resources.GetString("cboSearchTool.Text")
        Me.HintToolTip.SetToolTip(Me._searchComboBox, resources.GetString("cboSearchTool.ToolTip"))
        Me._searchComboBox.Visible = CType(resources.GetObject("cboSearchTool.Visible"), Boolean)
        '
        '_contextMenuNodeDrag
        '
        Me._contextMenuNodeDrag.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuNodeCopyHere, Me._menuNodeMoveHere, Me._menuNodeLinkHere, Me._menuNodeSeparatorTwo, Me._menuCopyBranchHere, Me._menuMoveBranchHere, Me._menuLinkBranchHere, Me._menuNodeSeparator, Me._menuNodeCancel})
        Me._contextMenuNodeDrag.RightToLeft = CType(resources.GetObject("ctmNodeDrag.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        '_menuNodeCopyHere
        '
        Me._menuNodeCopyHere.Enabled = CType(resources.GetObject("ctmNDCopyHere.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuNodeCopyHere, -1)
        Me._menuNodeCopyHere.Index = 0
        Me._menuNodeCopyHere.OwnerDraw = True
        Me._menuNodeCopyHere.Shortcut = CType(resources.GetObject("ctmNDCopyHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuNodeCopyHere.ShowShortcut = CType(resources.GetObject("ctmNDCopyHere.ShowShortcut"), Boolean)
        Me._menuNodeCopyHere.Text = resources.GetString("ctmNDCopyHere.Text")
        Me._menuNodeCopyHere.Visible = CType(resources.GetObject("ctmNDCopyHere.Visible"), Boolean)
        '
        '_menuNodeMoveHere
        '
        Me._menuNodeMoveHere.Enabled = CType(resources.GetObject("ctmNDMoveHere.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuNodeMoveHere, -1)
        Me._menuNodeMoveHere.Index = 1
        Me._menuNodeMoveHere.OwnerDraw = True
        Me._menuNodeMoveHere.Shortcut = CType(resources.GetObject("ctmNDMoveHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuNodeMoveHere.ShowShortcut = CType(resources.GetObject("ctmNDMoveHere.ShowShortcut"), Boolean)
        Me._menuNodeMoveHere.Text = resources.GetString("ctmNDMoveHere.Text")
        Me._menuNodeMoveHere.Visible = CType(resources.GetObject("ctmNDMoveHere.Visible"), Boolean)
        '
        '_menuNodeLinkHere
        '
        Me._menuNodeLinkHere.Enabled = CType(resources.GetObject("ctmNDLinkHere.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuNodeLinkHere, -1)
        Me._menuNodeLinkHere.Index = 2
        Me._menuNodeLinkHere.OwnerDraw = True
        Me._menuNodeLinkHere.Shortcut = CType(resources.GetObject("ctmNDLinkHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuNodeLinkHere.ShowShortcut = CType(resources.GetObject("ctmNDLinkHere.ShowShortcut"), Boolean)
        Me._menuNodeLinkHere.Text = resources.GetString("ctmNDLinkHere.Text")
        Me._menuNodeLinkHere.Visible = CType(resources.GetObject("ctmNDLinkHere.Visible"), Boolean)
        '
        '_menuNodeSeparatorTwo
        '
        Me._menuNodeSeparatorTwo.Enabled = CType(resources.GetObject("MenuItem11.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuNodeSeparatorTwo, -1)
        Me._menuNodeSeparatorTwo.Index = 3
        Me._menuNodeSeparatorTwo.OwnerDraw = True
        Me._menuNodeSeparatorTwo.Shortcut = CType(resources.GetObject("MenuItem11.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuNodeSeparatorTwo.ShowShortcut = CType(resources.GetObject("MenuItem11.ShowShortcut"), Boolean)
        Me._menuNodeSeparatorTwo.Text = resources.GetString("MenuItem11.Text")
        Me._menuNodeSeparatorTwo.Visible = CType(resources.GetObject("MenuItem11.Visible"), Boolean)
        '
        '_menuCopyBranchHere
        '
        Me._menuCopyBranchHere.Enabled = CType(resources.GetObject("ctmNDCopyBranchHere.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuCopyBranchHere, -1)
        Me._menuCopyBranchHere.Index = 4
        Me._menuCopyBranchHere.OwnerDraw = True
        Me._menuCopyBranchHere.Shortcut = CType(resources.GetObject("ctmNDCopyBranchHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuCopyBranchHere.ShowShortcut = CType(resources.GetObject("ctmNDCopyBranchHere.ShowShortcut"), Boolean)
        Me._menuCopyBranchHere.Text = resources.GetString("ctmNDCopyBranchHere.Text")
        Me._menuCopyBranchHere.Visible = CType(resources.GetObject("ctmNDCopyBranchHere.Visible"), Boolean)
        '
        '_menuMoveBranchHere
        '
        Me._menuMoveBranchHere.Enabled = CType(resources.GetObject("ctmNDMoveBranchHere.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuMoveBranchHere, -1)
        Me._menuMoveBranchHere.Index = 5
        Me._menuMoveBranchHere.OwnerDraw = True
        Me._menuMoveBranchHere.Shortcut = CType(resources.GetObject("ctmNDMoveBranchHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuMoveBranchHere.ShowShortcut = CType(resources.GetObject("ctmNDMoveBranchHere.ShowShortcut"), Boolean)
        Me._menuMoveBranchHere.Text = resources.GetString("ctmNDMoveBranchHere.Text")
        Me._menuMoveBranchHere.Visible = CType(resources.GetObject("ctmNDMoveBranchHere.Visible"), Boolean)
        '
        '_menuLinkBranchHere
        '
        Me._menuLinkBranchHere.Enabled = CType(resources.GetObject("ctmNDLinkBranchHere.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuLinkBranchHere, -1)
        Me._menuLinkBranchHere.Index = 6
        Me._menuLinkBranchHere.OwnerDraw = True
        Me._menuLinkBranchHere.Shortcut = CType(resources.GetObject("ctmNDLinkBranchHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuLinkBranchHere.ShowShortcut = CType(resources.GetObject("ctmNDLinkBranchHere.ShowShortcut"), Boolean)
        Me._menuLinkBranchHere.Text = resources.GetString("ctmNDLinkBranchHere.Text")
        Me._menuLinkBranchHere.Visible = CType(resources.GetObject("ctmNDLinkBranchHere.Visible"), Boolean)
        '
        '_menuNodeSeparator
        '
        Me._menuNodeSeparator.Enabled = CType(resources.GetObject("MenuItem7.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuNodeSeparator, -1)
        Me._menuNodeSeparator.Index = 7
        Me._menuNodeSeparator.OwnerDraw = True
        Me._menuNodeSeparator.Shortcut = CType(resources.GetObject("MenuItem7.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuNodeSeparator.ShowShortcut = CType(resources.GetObject("MenuItem7.ShowShortcut"), Boolean)
        Me._menuNodeSeparator.Text = resources.GetString("MenuItem7.Text")
        Me._menuNodeSeparator.Visible = CType(resources.GetObject("MenuItem7.Visible"), Boolean)
        '
        '_menuNodeCancel
        '
        Me._menuNodeCancel.Enabled = CType(resources.GetObject("ctmNDCancel.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuNodeCancel, -1)
        Me._menuNodeCancel.Index = 8
        Me._menuNodeCancel.OwnerDraw = True
        Me._menuNodeCancel.Shortcut = CType(resources.GetObject("ctmNDCancel.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuNodeCancel.ShowShortcut = CType(resources.GetObject("ctmNDCancel.ShowShortcut"), Boolean)
        Me._menuNodeCancel.Text = resources.GetString("ctmNDCancel.Text")
        Me._menuNodeCancel.Visible = CType(resources.GetObject("ctmNDCancel.Visible"), Boolean)
        '
        'FileOpenDialog
        '
        Me.FileOpenDialog.Filter = resources.GetString("OpenFileDialog1.Filter")
        Me.FileOpenDialog.Title = resources.GetString("OpenFileDialog1.Title")
        '
        '_toolBarNewBranch
        '
        Me._toolBarNewBranch.Enabled = CType(resources.GetObject("btnNewBranch.Enabled"), Boolean)
        Me._toolBarNewBranch.ImageIndex = CType(resources.GetObject("btnNewBranch.ImageIndex"), Integer)
        Me._toolBarNewBranch.Text = resources.GetString("btnNewBranch.Text")
        Me._toolBarNewBranch.ToolTipText = resources.GetString("btnNewBranch.ToolTipText")
        Me._toolBarNewBranch.Visible = CType(resources.GetObject("btnNewBranch.Visible"), Boolean)
        '
        '_toolBarRedo
        '
        Me._toolBarRedo.Enabled = CType(resources.GetObject("btnRedo.Enabled"), Boolean)
        Me._toolBarRedo.ImageIndex = CType(resources.GetObject("btnRedo.ImageIndex"), Integer)
        Me._toolBarRedo.Text = resources.GetString("btnRedo.Text")
        Me._toolBarRedo.ToolTipText = resources.GetString("btnRedo.ToolTipText")
        Me._toolBarRedo.Visible = CType(resources.GetObject("btnRedo.Visible"), Boolean)
        '
        '_contextMenuHtml
        '
        Me._contextMenuHtml.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me._menuHtmlView, Me._menuHtmlPrint})
        Me._contextMenuHtml.RightToLeft = CType(resources.GetObject("ContextMenuHTML.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        '_menuHtmlView
        '
        Me._menuHtmlView.Enabled = CType(resources.GetObject("ContextMenuHTMLView.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHtmlView, -1)
        Me._menuHtmlView.Index = 0
        Me._menuHtmlView.OwnerDraw = True
        Me._menuHtmlView.Shortcut = CType(resources.GetObject("ContextMenuHTMLView.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHtmlView.ShowShortcut = CType(resources.GetObject("ContextMenuHTMLView.ShowShortcut"), Boolean)
        Me._menuHtmlView.Text = resources.GetString("ContextMenuHTMLView.Text")
        Me._menuHtmlView.Visible = CType(resources.GetObject("ContextMenuHTMLView.Visible"), Boolean)
        '
        '_menuHtmlPrint
        '
        Me._menuHtmlPrint.Enabled = CType(resources.GetObject("ContextMenuHTMLPrint.Enabled"), Boolean)
        Me._enhancedMenu.SetImageIndex(Me._menuHtmlPrint, -1)
        Me._menuHtmlPrint.Index = 1
        Me._menuHtmlPrint.OwnerDraw = True
        Me._menuHtmlPrint.Shortcut = CType(resources.GetObject("ContextMenuHTMLPrint.Shortcut"), System.Windows.Forms.Shortcut)
        Me._menuHtmlPrint.ShowShortcut = CType(resources.GetObject("ContextMenuHTMLPrint.ShowShortcut"), Boolean)
        Me._menuHtmlPrint.Text = resources.GetString("ContextMenuHTMLPrint.Text")
        Me._menuHtmlPrint.Visible = CType(resources.GetObject("ContextMenuHTMLPrint.Visible"), Boolean)
        '
        '_contextMenuHighlight
        '
        Me._contextMenuHighlight.RightToLeft = CType(resources.GetObject("ctmHighlight.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        '_enhancedMenu
        '
        Me._enhancedMenu.ColorsControl = System.Drawing.SystemColors.Control
        Me._enhancedMenu.ColorsHighlight = System.Drawing.SystemColors.Highlight
        Me._enhancedMenu.ColorsWindow = System.Drawing.SystemColors.Window
        Me._enhancedMenu.ImageListMarks = Nothing
        '
        'PadForm
        '
        Me.AccessibleDescription = CType(resources.GetObject("$this.AccessibleDescription"), String)
        Me.AccessibleName = CType(resources.GetObject("$this.AccessibleName"), String)
        Me.Anchor = CType(resources.GetObject("$this.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me._searchComboBox, Me.FontSizeComboBox, Me.FontFamilyComboBox, Me.PaneSplitter, Me.BrowserHost, Me.TreeView1, Me._fieldLineTextBox, Me._secondaryEditor, Me.StatusBarControl, Me.Editor, Me.ToolCoolbar})
        Me.Dock = CType(resources.GetObject("$this.Dock"), System.Windows.Forms.DockStyle)
        Me.DockPadding.Left = 2
        Me.DockPadding.Right = 2
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.Menu = Me.MenuBar
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "frmPad"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.HintToolTip.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Visible = CType(resources.GetObject("$this.Visible"), Boolean)
        CType(Me._systemStatusPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
