Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(PadForm))
        Me.Editor = New WinOnly.ExRichTextBox
        Me.PadContextMenu = New System.Windows.Forms.ContextMenu
        Me.ClickMenuItem12 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem05 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem13 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem14 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem15 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem17 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem06 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem28 = New System.Windows.Forms.MenuItem
        Me.ItalicMenuItem = New System.Windows.Forms.MenuItem
        Me.FindMenuItem = New System.Windows.Forms.MenuItem
        Me.BoldMenuItem = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem16 = New System.Windows.Forms.MenuItem
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.AddGroupContextMenu = New System.Windows.Forms.ContextMenu
        Me.AddItemMenu = New System.Windows.Forms.MenuItem
        Me.HelpMenu = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem01 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem11 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem37 = New System.Windows.Forms.MenuItem
        Me.AlignLeftMenuItem = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem14 = New System.Windows.Forms.MenuItem
        Me.InsertDateMenuItem = New System.Windows.Forms.MenuItem
        Me.GoToLineMenuItem = New System.Windows.Forms.MenuItem
        Me.ReplaceMenuItem = New System.Windows.Forms.MenuItem
        Me.DocumentStatsMenuItem = New System.Windows.Forms.MenuItem
        Me.HeaderSeparator = New System.Windows.Forms.MenuItem
        Me.PrintMenuItem = New System.Windows.Forms.MenuItem
        Me.ExportMenuItem = New System.Windows.Forms.MenuItem
        Me.ViewSeparatorMenuItem = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem33 = New System.Windows.Forms.MenuItem
        Me.FontChooser = New System.Windows.Forms.FontDialog
        Me.MenuBar = New System.Windows.Forms.MainMenu
        Me.PopupMenuItem01 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem19 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem27 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem07 = New System.Windows.Forms.MenuItem
        Me.CutSeparator = New System.Windows.Forms.MenuItem
        Me.SaveMenuItem = New System.Windows.Forms.MenuItem
        Me.FileImportTxt = New System.Windows.Forms.MenuItem
        Me.PasteMenuItem = New System.Windows.Forms.MenuItem
        Me.CopySeparator = New System.Windows.Forms.MenuItem
        Me.FileExportTempRtfData = New System.Windows.Forms.MenuItem
        Me.DeleteMenuItem = New System.Windows.Forms.MenuItem
        Me.FileExportTempDataXml = New System.Windows.Forms.MenuItem
        Me.PreferencesMenuItem = New System.Windows.Forms.MenuItem
        Me.FileExportTxt = New System.Windows.Forms.MenuItem
        Me.SelectAllMenuItem = New System.Windows.Forms.MenuItem
        Me.EditSeparatorMenuItem = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem38 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem29 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem02 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem01 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem03 = New System.Windows.Forms.MenuItem
        Me.SelectMenuItem01 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem10 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem09 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem04 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem04 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem05 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem06 = New System.Windows.Forms.MenuItem
        Me.StrikethroughMenuItem = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem03 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem08 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem17 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem42 = New System.Windows.Forms.MenuItem
        Me.FontMenuItem = New System.Windows.Forms.MenuItem
        Me.RedoMenuItem = New System.Windows.Forms.MenuItem
        Me.TemplatesMenu = New System.Windows.Forms.MenuItem
        Me.TemplatesSeparator = New System.Windows.Forms.MenuItem
        Me.InsertImageMenuItem = New System.Windows.Forms.MenuItem
        Me.InsertTableMenuItem = New System.Windows.Forms.MenuItem
        Me.InsertLinkMenuItem = New System.Windows.Forms.MenuItem
        Me.InsertHorizontalRuleMenuItem = New System.Windows.Forms.MenuItem
        Me.SpellCheckSeparator = New System.Windows.Forms.MenuItem
        Me.SpellCheckMenuItem = New System.Windows.Forms.MenuItem
        Me.LayoutSeparator = New System.Windows.Forms.MenuItem
        Me.CloseMenuItem = New System.Windows.Forms.MenuItem
        Me.ViewExtra = New System.Windows.Forms.MenuItem
        Me.ViewAlwaysOnTop = New System.Windows.Forms.MenuItem
        Me.ReopenMenu = New System.Windows.Forms.MenuItem
        Me.InsertDateTime = New System.Windows.Forms.MenuItem
        Me.InsertSymbol = New System.Windows.Forms.MenuItem
        Me.InsertSeparator = New System.Windows.Forms.MenuItem
        Me.InsertBullets = New System.Windows.Forms.MenuItem
        Me.InsertGraphics = New System.Windows.Forms.MenuItem
        Me.FormatDivider = New System.Windows.Forms.MenuItem
        Me.InsertLinkToFile = New System.Windows.Forms.MenuItem
        Me.InsertQuickLink = New System.Windows.Forms.MenuItem
        Me.InsertHyperlink = New System.Windows.Forms.MenuItem
        Me.LayoutMenu = New System.Windows.Forms.MenuItem
        Me.FormatFont = New System.Windows.Forms.MenuItem
        Me.InsertDivider = New System.Windows.Forms.MenuItem
        Me.FormatChangeCase = New System.Windows.Forms.MenuItem
        Me.FormatChangeCaseUpper = New System.Windows.Forms.MenuItem
        Me.FormatChangeCaseLower = New System.Windows.Forms.MenuItem
        Me.FormatChangeCaseProper = New System.Windows.Forms.MenuItem
        Me.FormatChangeCaseToggle = New System.Windows.Forms.MenuItem
        Me.FormatBackground = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem18 = New System.Windows.Forms.MenuItem
        Me.FileMenu = New System.Windows.Forms.MenuItem
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem
        Me.FontSizeMenuItem = New System.Windows.Forms.MenuItem
        Me.ReadOnlyMenuItem = New System.Windows.Forms.MenuItem
        Me.UndoMenuItem = New System.Windows.Forms.MenuItem
        Me.ToggleSeparator = New System.Windows.Forms.MenuItem
        Me.ZoomInMenuItem = New System.Windows.Forms.MenuItem
        Me.ZoomOutMenuItem = New System.Windows.Forms.MenuItem
        Me.ToolsSeparator = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem11 = New System.Windows.Forms.MenuItem
        Me.WordWrapMenuItem = New System.Windows.Forms.MenuItem
        Me.RecentFilesSeparator = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem34 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem40 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem41 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem15 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem26 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem02 = New System.Windows.Forms.MenuItem
        Me.ImportMenuItem = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem20 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem08 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem21 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem24 = New System.Windows.Forms.MenuItem
        Me.UnderlineMenuItem = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem23 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem10 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem18 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem25 = New System.Windows.Forms.MenuItem
        Me.LineNumbersMenuItem = New System.Windows.Forms.MenuItem
        Me.StatusBarMenuItem = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem09 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem22 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem07 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem43 = New System.Windows.Forms.MenuItem
        Me.NewPageMenuItem = New System.Windows.Forms.MenuItem
        Me.FileSeparatorMenuItem = New System.Windows.Forms.MenuItem
        Me.PrintSetupDialog = New System.Windows.Forms.PrintDialog
        Me.PaneSplitter = New System.Windows.Forms.Splitter
        Me.AutoSaveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HintToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.NoteEditor = New WinOnly.ExRichTextBox
        Me.StatusBarControl = New AppBasic.ProgressStatusBar
        Me.CaretPositionPanel = New System.Windows.Forms.StatusBarPanel
        Me.BrowserHost = New WinOnly.WebOCHostCtrl
        Me.EditorTextBox = New System.Windows.Forms.TextBox
        Me.FontFamilyComboBox = New System.Windows.Forms.ComboBox
        Me.FontSizeComboBox = New System.Windows.Forms.ComboBox
        Me.ToolCoolbar = New AppBasic.Coolbar
        Me.LanguageComboBox = New System.Windows.Forms.ComboBox
        Me.PopupContextMenu = New System.Windows.Forms.ContextMenu
        Me.ClickMenuItem30 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem31 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem32 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem16 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem35 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem39 = New System.Windows.Forms.MenuItem
        Me.ClickMenuItem36 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem12 = New System.Windows.Forms.MenuItem
        Me.PlainMenuItem13 = New System.Windows.Forms.MenuItem
        Me.FileOpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.BoldToolButton = New System.Windows.Forms.ToolBarButton
        Me.ItalicToolButton = New System.Windows.Forms.ToolBarButton
        Me.EditContextMenu = New System.Windows.Forms.ContextMenu
        Me.TimeDateMenuItem = New System.Windows.Forms.MenuItem
        Me.ZoomMenuItem = New System.Windows.Forms.MenuItem
        Me.ColorPickerDialog = New System.Windows.Forms.ColorDialog
        Me.TrayContextMenu = New System.Windows.Forms.ContextMenu
        Me.ToolbarMenu = New WinOnly.EnhancedMenu(Me.components)
        CType(Me.CaretPositionPanel, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Editor.ContextMenu = Me.PadContextMenu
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
        'PadContextMenu
        '
        Me.PadContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ClickMenuItem12, Me.PlainMenuItem05, Me.ClickMenuItem13, Me.ClickMenuItem14, Me.ClickMenuItem15, Me.ClickMenuItem17, Me.PlainMenuItem06, Me.ClickMenuItem28, Me.ItalicMenuItem, Me.FindMenuItem, Me.BoldMenuItem, Me.ClickMenuItem16})
        Me.PadContextMenu.RightToLeft = CType(resources.GetObject("ContextMenuRTFRightClick.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'ClickMenuItem12
        '
        Me.ClickMenuItem12.Enabled = CType(resources.GetObject("mnuRTFUndo.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem12, -1)
        Me.ClickMenuItem12.Index = 0
        Me.ClickMenuItem12.OwnerDraw = True
        Me.ClickMenuItem12.Shortcut = CType(resources.GetObject("mnuRTFUndo.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem12.ShowShortcut = CType(resources.GetObject("mnuRTFUndo.ShowShortcut"), Boolean)
        Me.ClickMenuItem12.Text = resources.GetString("mnuRTFUndo.Text")
        Me.ClickMenuItem12.Visible = CType(resources.GetObject("mnuRTFUndo.Visible"), Boolean)
        '
        'PlainMenuItem05
        '
        Me.PlainMenuItem05.Enabled = CType(resources.GetObject("MenuItem2.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem05, -1)
        Me.PlainMenuItem05.Index = 1
        Me.PlainMenuItem05.OwnerDraw = True
        Me.PlainMenuItem05.Shortcut = CType(resources.GetObject("MenuItem2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem05.ShowShortcut = CType(resources.GetObject("MenuItem2.ShowShortcut"), Boolean)
        Me.PlainMenuItem05.Text = resources.GetString("MenuItem2.Text")
        Me.PlainMenuItem05.Visible = CType(resources.GetObject("MenuItem2.Visible"), Boolean)
        '
        'ClickMenuItem13
        '
        Me.ClickMenuItem13.Enabled = CType(resources.GetObject("mnuRTFCut.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem13, -1)
        Me.ClickMenuItem13.Index = 2
        Me.ClickMenuItem13.OwnerDraw = True
        Me.ClickMenuItem13.Shortcut = CType(resources.GetObject("mnuRTFCut.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem13.ShowShortcut = CType(resources.GetObject("mnuRTFCut.ShowShortcut"), Boolean)
        Me.ClickMenuItem13.Text = resources.GetString("mnuRTFCut.Text")
        Me.ClickMenuItem13.Visible = CType(resources.GetObject("mnuRTFCut.Visible"), Boolean)
        '
        'ClickMenuItem14
        '
        Me.ClickMenuItem14.Enabled = CType(resources.GetObject("mnuRTFCopy.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem14, -1)
        Me.ClickMenuItem14.Index = 3
        Me.ClickMenuItem14.OwnerDraw = True
        Me.ClickMenuItem14.Shortcut = CType(resources.GetObject("mnuRTFCopy.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem14.ShowShortcut = CType(resources.GetObject("mnuRTFCopy.ShowShortcut"), Boolean)
        Me.ClickMenuItem14.Text = resources.GetString("mnuRTFCopy.Text")
        Me.ClickMenuItem14.Visible = CType(resources.GetObject("mnuRTFCopy.Visible"), Boolean)
        '
        'ClickMenuItem15
        '
        Me.ClickMenuItem15.Enabled = CType(resources.GetObject("mnuRTFPaste.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem15, -1)
        Me.ClickMenuItem15.Index = 4
        Me.ClickMenuItem15.OwnerDraw = True
        Me.ClickMenuItem15.Shortcut = CType(resources.GetObject("mnuRTFPaste.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem15.ShowShortcut = CType(resources.GetObject("mnuRTFPaste.ShowShortcut"), Boolean)
        Me.ClickMenuItem15.Text = resources.GetString("mnuRTFPaste.Text")
        Me.ClickMenuItem15.Visible = CType(resources.GetObject("mnuRTFPaste.Visible"), Boolean)
        '
        'ClickMenuItem17
        '
        Me.ClickMenuItem17.Enabled = CType(resources.GetObject("mnuRTFDelete.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem17, -1)
        Me.ClickMenuItem17.Index = 5
        Me.ClickMenuItem17.OwnerDraw = True
        Me.ClickMenuItem17.Shortcut = CType(resources.GetObject("mnuRTFDelete.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem17.ShowShortcut = CType(resources.GetObject("mnuRTFDelete.ShowShortcut"), Boolean)
        Me.ClickMenuItem17.Text = resources.GetString("mnuRTFDelete.Text")
        Me.ClickMenuItem17.Visible = CType(resources.GetObject("mnuRTFDelete.Visible"), Boolean)
        '
        'PlainMenuItem06
        '
        Me.PlainMenuItem06.Enabled = CType(resources.GetObject("MenuItem12.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem06, -1)
        Me.PlainMenuItem06.Index = 6
        Me.PlainMenuItem06.OwnerDraw = True
        Me.PlainMenuItem06.Shortcut = CType(resources.GetObject("MenuItem12.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem06.ShowShortcut = CType(resources.GetObject("MenuItem12.ShowShortcut"), Boolean)
        Me.PlainMenuItem06.Text = resources.GetString("MenuItem12.Text")
        Me.PlainMenuItem06.Visible = CType(resources.GetObject("MenuItem12.Visible"), Boolean)
        '
        'ClickMenuItem28
        '
        Me.ClickMenuItem28.Enabled = CType(resources.GetObject("mnuRTFFont.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem28, -1)
        Me.ClickMenuItem28.Index = 7
        Me.ClickMenuItem28.OwnerDraw = True
        Me.ClickMenuItem28.Shortcut = CType(resources.GetObject("mnuRTFFont.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem28.ShowShortcut = CType(resources.GetObject("mnuRTFFont.ShowShortcut"), Boolean)
        Me.ClickMenuItem28.Text = resources.GetString("mnuRTFFont.Text")
        Me.ClickMenuItem28.Visible = CType(resources.GetObject("mnuRTFFont.Visible"), Boolean)
        '
        'ItalicMenuItem
        '
        Me.ItalicMenuItem.Enabled = CType(resources.GetObject("mnuRTFBullets.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ItalicMenuItem, -1)
        Me.ItalicMenuItem.Index = 8
        Me.ItalicMenuItem.OwnerDraw = True
        Me.ItalicMenuItem.Shortcut = CType(resources.GetObject("mnuRTFBullets.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ItalicMenuItem.ShowShortcut = CType(resources.GetObject("mnuRTFBullets.ShowShortcut"), Boolean)
        Me.ItalicMenuItem.Text = resources.GetString("mnuRTFBullets.Text")
        Me.ItalicMenuItem.Visible = CType(resources.GetObject("mnuRTFBullets.Visible"), Boolean)
        '
        'FindMenuItem
        '
        Me.FindMenuItem.Enabled = CType(resources.GetObject("mnuRTFImportRTF.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FindMenuItem, -1)
        Me.FindMenuItem.Index = 9
        Me.FindMenuItem.OwnerDraw = True
        Me.FindMenuItem.Shortcut = CType(resources.GetObject("mnuRTFImportRTF.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FindMenuItem.ShowShortcut = CType(resources.GetObject("mnuRTFImportRTF.ShowShortcut"), Boolean)
        Me.FindMenuItem.Text = resources.GetString("mnuRTFImportRTF.Text")
        Me.FindMenuItem.Visible = CType(resources.GetObject("mnuRTFImportRTF.Visible"), Boolean)
        '
        'BoldMenuItem
        '
        Me.BoldMenuItem.Enabled = CType(resources.GetObject("mnuRTFInsertGrpahics.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.BoldMenuItem, -1)
        Me.BoldMenuItem.Index = 10
        Me.BoldMenuItem.OwnerDraw = True
        Me.BoldMenuItem.Shortcut = CType(resources.GetObject("mnuRTFInsertGrpahics.Shortcut"), System.Windows.Forms.Shortcut)
        Me.BoldMenuItem.ShowShortcut = CType(resources.GetObject("mnuRTFInsertGrpahics.ShowShortcut"), Boolean)
        Me.BoldMenuItem.Text = resources.GetString("mnuRTFInsertGrpahics.Text")
        Me.BoldMenuItem.Visible = CType(resources.GetObject("mnuRTFInsertGrpahics.Visible"), Boolean)
        '
        'ClickMenuItem16
        '
        Me.ClickMenuItem16.Enabled = CType(resources.GetObject("mnuRTFSelectAll.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem16, -1)
        Me.ClickMenuItem16.Index = 11
        Me.ClickMenuItem16.OwnerDraw = True
        Me.ClickMenuItem16.Shortcut = CType(resources.GetObject("mnuRTFSelectAll.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem16.ShowShortcut = CType(resources.GetObject("mnuRTFSelectAll.ShowShortcut"), Boolean)
        Me.ClickMenuItem16.Text = resources.GetString("mnuRTFSelectAll.Text")
        Me.ClickMenuItem16.Visible = CType(resources.GetObject("mnuRTFSelectAll.Visible"), Boolean)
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
        Me.AddGroupContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AddItemMenu, Me.HelpMenu, Me.ClickMenuItem01, Me.ClickMenuItem11, Me.ClickMenuItem37, Me.AlignLeftMenuItem, Me.PlainMenuItem14, Me.InsertDateMenuItem, Me.GoToLineMenuItem, Me.ReplaceMenuItem, Me.DocumentStatsMenuItem, Me.HeaderSeparator, Me.PrintMenuItem, Me.ExportMenuItem, Me.ViewSeparatorMenuItem, Me.ClickMenuItem33})
        Me.AddGroupContextMenu.RightToLeft = CType(resources.GetObject("ContextMenuAddGroup.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'AddItemMenu
        '
        Me.AddItemMenu.Enabled = CType(resources.GetObject("mnuItemAdd.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.AddItemMenu, -1)
        Me.AddItemMenu.Index = 0
        Me.AddItemMenu.OwnerDraw = True
        Me.AddItemMenu.Shortcut = CType(resources.GetObject("mnuItemAdd.Shortcut"), System.Windows.Forms.Shortcut)
        Me.AddItemMenu.ShowShortcut = CType(resources.GetObject("mnuItemAdd.ShowShortcut"), Boolean)
        Me.AddItemMenu.Text = resources.GetString("mnuItemAdd.Text")
        Me.AddItemMenu.Visible = CType(resources.GetObject("mnuItemAdd.Visible"), Boolean)
        '
        'HelpMenu
        '
        Me.HelpMenu.Enabled = CType(resources.GetObject("mnuItemTemplate.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.HelpMenu, -1)
        Me.HelpMenu.Index = 1
        Me.HelpMenu.OwnerDraw = True
        Me.HelpMenu.Shortcut = CType(resources.GetObject("mnuItemTemplate.Shortcut"), System.Windows.Forms.Shortcut)
        Me.HelpMenu.ShowShortcut = CType(resources.GetObject("mnuItemTemplate.ShowShortcut"), Boolean)
        Me.HelpMenu.Text = resources.GetString("mnuItemTemplate.Text")
        Me.HelpMenu.Visible = CType(resources.GetObject("mnuItemTemplate.Visible"), Boolean)
        '
        'ClickMenuItem01
        '
        Me.ClickMenuItem01.Enabled = CType(resources.GetObject("mnuItemRename.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem01, -1)
        Me.ClickMenuItem01.Index = 2
        Me.ClickMenuItem01.OwnerDraw = True
        Me.ClickMenuItem01.Shortcut = CType(resources.GetObject("mnuItemRename.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem01.ShowShortcut = CType(resources.GetObject("mnuItemRename.ShowShortcut"), Boolean)
        Me.ClickMenuItem01.Text = resources.GetString("mnuItemRename.Text")
        Me.ClickMenuItem01.Visible = CType(resources.GetObject("mnuItemRename.Visible"), Boolean)
        '
        'ClickMenuItem11
        '
        Me.ClickMenuItem11.Enabled = CType(resources.GetObject("mnuItemDelete.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem11, -1)
        Me.ClickMenuItem11.Index = 3
        Me.ClickMenuItem11.OwnerDraw = True
        Me.ClickMenuItem11.Shortcut = CType(resources.GetObject("mnuItemDelete.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem11.ShowShortcut = CType(resources.GetObject("mnuItemDelete.ShowShortcut"), Boolean)
        Me.ClickMenuItem11.Text = resources.GetString("mnuItemDelete.Text")
        Me.ClickMenuItem11.Visible = CType(resources.GetObject("mnuItemDelete.Visible"), Boolean)
        '
        'ClickMenuItem37
        '
        Me.ClickMenuItem37.Enabled = CType(resources.GetObject("mnuItemDeleteBranches.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem37, -1)
        Me.ClickMenuItem37.Index = 4
        Me.ClickMenuItem37.OwnerDraw = True
        Me.ClickMenuItem37.Shortcut = CType(resources.GetObject("mnuItemDeleteBranches.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem37.ShowShortcut = CType(resources.GetObject("mnuItemDeleteBranches.ShowShortcut"), Boolean)
        Me.ClickMenuItem37.Text = resources.GetString("mnuItemDeleteBranches.Text")
        Me.ClickMenuItem37.Visible = CType(resources.GetObject("mnuItemDeleteBranches.Visible"), Boolean)
        '
        'AlignLeftMenuItem
        '
        Me.AlignLeftMenuItem.Enabled = CType(resources.GetObject("mnuItemMoveToRoot.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.AlignLeftMenuItem, -1)
        Me.AlignLeftMenuItem.Index = 5
        Me.AlignLeftMenuItem.OwnerDraw = True
        Me.AlignLeftMenuItem.Shortcut = CType(resources.GetObject("mnuItemMoveToRoot.Shortcut"), System.Windows.Forms.Shortcut)
        Me.AlignLeftMenuItem.ShowShortcut = CType(resources.GetObject("mnuItemMoveToRoot.ShowShortcut"), Boolean)
        Me.AlignLeftMenuItem.Text = resources.GetString("mnuItemMoveToRoot.Text")
        Me.AlignLeftMenuItem.Visible = CType(resources.GetObject("mnuItemMoveToRoot.Visible"), Boolean)
        '
        'PlainMenuItem14
        '
        Me.PlainMenuItem14.Enabled = CType(resources.GetObject("MenuItem10.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem14, -1)
        Me.PlainMenuItem14.Index = 6
        Me.PlainMenuItem14.OwnerDraw = True
        Me.PlainMenuItem14.Shortcut = CType(resources.GetObject("MenuItem10.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem14.ShowShortcut = CType(resources.GetObject("MenuItem10.ShowShortcut"), Boolean)
        Me.PlainMenuItem14.Text = resources.GetString("MenuItem10.Text")
        Me.PlainMenuItem14.Visible = CType(resources.GetObject("MenuItem10.Visible"), Boolean)
        '
        'InsertDateMenuItem
        '
        Me.InsertDateMenuItem.Enabled = CType(resources.GetObject("mnuItemMoveBranchTop.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertDateMenuItem, -1)
        Me.InsertDateMenuItem.Index = 7
        Me.InsertDateMenuItem.OwnerDraw = True
        Me.InsertDateMenuItem.Shortcut = CType(resources.GetObject("mnuItemMoveBranchTop.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertDateMenuItem.ShowShortcut = CType(resources.GetObject("mnuItemMoveBranchTop.ShowShortcut"), Boolean)
        Me.InsertDateMenuItem.Text = resources.GetString("mnuItemMoveBranchTop.Text")
        Me.InsertDateMenuItem.Visible = CType(resources.GetObject("mnuItemMoveBranchTop.Visible"), Boolean)
        '
        'GoToLineMenuItem
        '
        Me.GoToLineMenuItem.Enabled = CType(resources.GetObject("mnuItemMoveBranchUp.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.GoToLineMenuItem, -1)
        Me.GoToLineMenuItem.Index = 8
        Me.GoToLineMenuItem.OwnerDraw = True
        Me.GoToLineMenuItem.Shortcut = CType(resources.GetObject("mnuItemMoveBranchUp.Shortcut"), System.Windows.Forms.Shortcut)
        Me.GoToLineMenuItem.ShowShortcut = CType(resources.GetObject("mnuItemMoveBranchUp.ShowShortcut"), Boolean)
        Me.GoToLineMenuItem.Text = resources.GetString("mnuItemMoveBranchUp.Text")
        Me.GoToLineMenuItem.Visible = CType(resources.GetObject("mnuItemMoveBranchUp.Visible"), Boolean)
        '
        'ReplaceMenuItem
        '
        Me.ReplaceMenuItem.Enabled = CType(resources.GetObject("mnuItemMoveBranchDown.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ReplaceMenuItem, -1)
        Me.ReplaceMenuItem.Index = 9
        Me.ReplaceMenuItem.OwnerDraw = True
        Me.ReplaceMenuItem.Shortcut = CType(resources.GetObject("mnuItemMoveBranchDown.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ReplaceMenuItem.ShowShortcut = CType(resources.GetObject("mnuItemMoveBranchDown.ShowShortcut"), Boolean)
        Me.ReplaceMenuItem.Text = resources.GetString("mnuItemMoveBranchDown.Text")
        Me.ReplaceMenuItem.Visible = CType(resources.GetObject("mnuItemMoveBranchDown.Visible"), Boolean)
        '
        'DocumentStatsMenuItem
        '
        Me.DocumentStatsMenuItem.Enabled = CType(resources.GetObject("mnuItemMoveBranchBottom.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.DocumentStatsMenuItem, -1)
        Me.DocumentStatsMenuItem.Index = 10
        Me.DocumentStatsMenuItem.OwnerDraw = True
        Me.DocumentStatsMenuItem.Shortcut = CType(resources.GetObject("mnuItemMoveBranchBottom.Shortcut"), System.Windows.Forms.Shortcut)
        Me.DocumentStatsMenuItem.ShowShortcut = CType(resources.GetObject("mnuItemMoveBranchBottom.ShowShortcut"), Boolean)
        Me.DocumentStatsMenuItem.Text = resources.GetString("mnuItemMoveBranchBottom.Text")
        Me.DocumentStatsMenuItem.Visible = CType(resources.GetObject("mnuItemMoveBranchBottom.Visible"), Boolean)
        '
        'HeaderSeparator
        '
        Me.HeaderSeparator.Enabled = CType(resources.GetObject("MenuItem22.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.HeaderSeparator, -1)
        Me.HeaderSeparator.Index = 11
        Me.HeaderSeparator.OwnerDraw = True
        Me.HeaderSeparator.Shortcut = CType(resources.GetObject("MenuItem22.Shortcut"), System.Windows.Forms.Shortcut)
        Me.HeaderSeparator.ShowShortcut = CType(resources.GetObject("MenuItem22.ShowShortcut"), Boolean)
        Me.HeaderSeparator.Text = resources.GetString("MenuItem22.Text")
        Me.HeaderSeparator.Visible = CType(resources.GetObject("MenuItem22.Visible"), Boolean)
        '
        'PrintMenuItem
        '
        Me.PrintMenuItem.Enabled = CType(resources.GetObject("mnuItemAddBookmark.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PrintMenuItem, -1)
        Me.PrintMenuItem.Index = 12
        Me.PrintMenuItem.OwnerDraw = True
        Me.PrintMenuItem.Shortcut = CType(resources.GetObject("mnuItemAddBookmark.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PrintMenuItem.ShowShortcut = CType(resources.GetObject("mnuItemAddBookmark.ShowShortcut"), Boolean)
        Me.PrintMenuItem.Text = resources.GetString("mnuItemAddBookmark.Text")
        Me.PrintMenuItem.Visible = CType(resources.GetObject("mnuItemAddBookmark.Visible"), Boolean)
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Enabled = CType(resources.GetObject("mnuItemSetAsStartup.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ExportMenuItem, -1)
        Me.ExportMenuItem.Index = 13
        Me.ExportMenuItem.OwnerDraw = True
        Me.ExportMenuItem.Shortcut = CType(resources.GetObject("mnuItemSetAsStartup.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ExportMenuItem.ShowShortcut = CType(resources.GetObject("mnuItemSetAsStartup.ShowShortcut"), Boolean)
        Me.ExportMenuItem.Text = resources.GetString("mnuItemSetAsStartup.Text")
        Me.ExportMenuItem.Visible = CType(resources.GetObject("mnuItemSetAsStartup.Visible"), Boolean)
        '
        'ViewSeparatorMenuItem
        '
        Me.ViewSeparatorMenuItem.Enabled = CType(resources.GetObject("MenuItem18.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ViewSeparatorMenuItem, -1)
        Me.ViewSeparatorMenuItem.Index = 14
        Me.ViewSeparatorMenuItem.OwnerDraw = True
        Me.ViewSeparatorMenuItem.Shortcut = CType(resources.GetObject("MenuItem18.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewSeparatorMenuItem.ShowShortcut = CType(resources.GetObject("MenuItem18.ShowShortcut"), Boolean)
        Me.ViewSeparatorMenuItem.Text = resources.GetString("MenuItem18.Text")
        Me.ViewSeparatorMenuItem.Visible = CType(resources.GetObject("MenuItem18.Visible"), Boolean)
        '
        'ClickMenuItem33
        '
        Me.ClickMenuItem33.Enabled = CType(resources.GetObject("mnuItemProperties.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem33, -1)
        Me.ClickMenuItem33.Index = 15
        Me.ClickMenuItem33.OwnerDraw = True
        Me.ClickMenuItem33.Shortcut = CType(resources.GetObject("mnuItemProperties.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem33.ShowShortcut = CType(resources.GetObject("mnuItemProperties.ShowShortcut"), Boolean)
        Me.ClickMenuItem33.Text = resources.GetString("mnuItemProperties.Text")
        Me.ClickMenuItem33.Visible = CType(resources.GetObject("mnuItemProperties.Visible"), Boolean)
        '
        'MenuBar
        '
        Me.MenuBar.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.PopupMenuItem01, Me.SelectMenuItem01, Me.TemplatesMenu, Me.ReopenMenu, Me.LayoutMenu, Me.PlainMenuItem18, Me.FileMenu, Me.PlainMenuItem11, Me.PlainMenuItem02})
        Me.MenuBar.RightToLeft = CType(resources.GetObject("MainMenu1.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'PopupMenuItem01
        '
        Me.PopupMenuItem01.Enabled = CType(resources.GetObject("mnuFile.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PopupMenuItem01, -1)
        Me.PopupMenuItem01.Index = 0
        Me.PopupMenuItem01.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ClickMenuItem19, Me.ClickMenuItem27, Me.PlainMenuItem07, Me.CutSeparator, Me.CopySeparator, Me.EditSeparatorMenuItem, Me.ClickMenuItem38, Me.ClickMenuItem29, Me.ClickMenuItem02, Me.PlainMenuItem01, Me.ClickMenuItem03})
        Me.PopupMenuItem01.OwnerDraw = True
        Me.PopupMenuItem01.Shortcut = CType(resources.GetObject("mnuFile.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PopupMenuItem01.ShowShortcut = CType(resources.GetObject("mnuFile.ShowShortcut"), Boolean)
        Me.PopupMenuItem01.Text = resources.GetString("mnuFile.Text")
        Me.PopupMenuItem01.Visible = CType(resources.GetObject("mnuFile.Visible"), Boolean)
        '
        'ClickMenuItem19
        '
        Me.ClickMenuItem19.Enabled = CType(resources.GetObject("mnuFileNewRoot.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem19, -1)
        Me.ClickMenuItem19.Index = 0
        Me.ClickMenuItem19.OwnerDraw = True
        Me.ClickMenuItem19.Shortcut = CType(resources.GetObject("mnuFileNewRoot.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem19.ShowShortcut = CType(resources.GetObject("mnuFileNewRoot.ShowShortcut"), Boolean)
        Me.ClickMenuItem19.Text = resources.GetString("mnuFileNewRoot.Text")
        Me.ClickMenuItem19.Visible = CType(resources.GetObject("mnuFileNewRoot.Visible"), Boolean)
        '
        'ClickMenuItem27
        '
        Me.ClickMenuItem27.Enabled = CType(resources.GetObject("mnuFileNewBranch.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem27, -1)
        Me.ClickMenuItem27.Index = 1
        Me.ClickMenuItem27.OwnerDraw = True
        Me.ClickMenuItem27.Shortcut = CType(resources.GetObject("mnuFileNewBranch.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem27.ShowShortcut = CType(resources.GetObject("mnuFileNewBranch.ShowShortcut"), Boolean)
        Me.ClickMenuItem27.Text = resources.GetString("mnuFileNewBranch.Text")
        Me.ClickMenuItem27.Visible = CType(resources.GetObject("mnuFileNewBranch.Visible"), Boolean)
        '
        'PlainMenuItem07
        '
        Me.PlainMenuItem07.Enabled = CType(resources.GetObject("MenuItem5.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem07, -1)
        Me.PlainMenuItem07.Index = 2
        Me.PlainMenuItem07.OwnerDraw = True
        Me.PlainMenuItem07.Shortcut = CType(resources.GetObject("MenuItem5.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem07.ShowShortcut = CType(resources.GetObject("MenuItem5.ShowShortcut"), Boolean)
        Me.PlainMenuItem07.Text = resources.GetString("MenuItem5.Text")
        Me.PlainMenuItem07.Visible = CType(resources.GetObject("MenuItem5.Visible"), Boolean)
        '
        'CutSeparator
        '
        Me.CutSeparator.Enabled = CType(resources.GetObject("mnuFileImport.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.CutSeparator, -1)
        Me.CutSeparator.Index = 3
        Me.CutSeparator.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.SaveMenuItem, Me.FileImportTxt, Me.PasteMenuItem})
        Me.CutSeparator.OwnerDraw = True
        Me.CutSeparator.Shortcut = CType(resources.GetObject("mnuFileImport.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CutSeparator.ShowShortcut = CType(resources.GetObject("mnuFileImport.ShowShortcut"), Boolean)
        Me.CutSeparator.Text = resources.GetString("mnuFileImport.Text")
        Me.CutSeparator.Visible = CType(resources.GetObject("mnuFileImport.Visible"), Boolean)
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Enabled = CType(resources.GetObject("mnuFileImportRTF.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.SaveMenuItem, -1)
        Me.SaveMenuItem.Index = 0
        Me.SaveMenuItem.OwnerDraw = True
        Me.SaveMenuItem.Shortcut = CType(resources.GetObject("mnuFileImportRTF.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SaveMenuItem.ShowShortcut = CType(resources.GetObject("mnuFileImportRTF.ShowShortcut"), Boolean)
        Me.SaveMenuItem.Text = resources.GetString("mnuFileImportRTF.Text")
        Me.SaveMenuItem.Visible = CType(resources.GetObject("mnuFileImportRTF.Visible"), Boolean)
        '
        'FileImportTxt
        '
        Me.FileImportTxt.Enabled = CType(resources.GetObject("mnuFileImportTXT.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FileImportTxt, -1)
        Me.FileImportTxt.Index = 1
        Me.FileImportTxt.OwnerDraw = True
        Me.FileImportTxt.Shortcut = CType(resources.GetObject("mnuFileImportTXT.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileImportTxt.ShowShortcut = CType(resources.GetObject("mnuFileImportTXT.ShowShortcut"), Boolean)
        Me.FileImportTxt.Text = resources.GetString("mnuFileImportTXT.Text")
        Me.FileImportTxt.Visible = CType(resources.GetObject("mnuFileImportTXT.Visible"), Boolean)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Enabled = CType(resources.GetObject("mnuFileImportWizard.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PasteMenuItem, -1)
        Me.PasteMenuItem.Index = 2
        Me.PasteMenuItem.OwnerDraw = True
        Me.PasteMenuItem.Shortcut = CType(resources.GetObject("mnuFileImportWizard.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PasteMenuItem.ShowShortcut = CType(resources.GetObject("mnuFileImportWizard.ShowShortcut"), Boolean)
        Me.PasteMenuItem.Text = resources.GetString("mnuFileImportWizard.Text")
        Me.PasteMenuItem.Visible = CType(resources.GetObject("mnuFileImportWizard.Visible"), Boolean)
        '
        'CopySeparator
        '
        Me.CopySeparator.Enabled = CType(resources.GetObject("mnuFileExport.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.CopySeparator, -1)
        Me.CopySeparator.Index = 4
        Me.CopySeparator.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FileExportTempRtfData, Me.DeleteMenuItem, Me.FileExportTempDataXml, Me.PreferencesMenuItem, Me.FileExportTxt, Me.SelectAllMenuItem})
        Me.CopySeparator.OwnerDraw = True
        Me.CopySeparator.Shortcut = CType(resources.GetObject("mnuFileExport.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CopySeparator.ShowShortcut = CType(resources.GetObject("mnuFileExport.ShowShortcut"), Boolean)
        Me.CopySeparator.Text = resources.GetString("mnuFileExport.Text")
        Me.CopySeparator.Visible = CType(resources.GetObject("mnuFileExport.Visible"), Boolean)
        '
        'FileExportTempRtfData
        '
        Me.FileExportTempRtfData.Enabled = CType(resources.GetObject("mnuFileExportTempNRtfData.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FileExportTempRtfData, -1)
        Me.FileExportTempRtfData.Index = 0
        Me.FileExportTempRtfData.OwnerDraw = True
        Me.FileExportTempRtfData.Shortcut = CType(resources.GetObject("mnuFileExportTempNRtfData.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileExportTempRtfData.ShowShortcut = CType(resources.GetObject("mnuFileExportTempNRtfData.ShowShortcut"), Boolean)
        Me.FileExportTempRtfData.Text = resources.GetString("mnuFileExportTempNRtfData.Text")
        Me.FileExportTempRtfData.Visible = CType(resources.GetObject("mnuFileExportTempNRtfData.Visible"), Boolean)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Enabled = CType(resources.GetObject("mnuFileExportTempData.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.DeleteMenuItem, -1)
        Me.DeleteMenuItem.Index = 1
        Me.DeleteMenuItem.OwnerDraw = True
        Me.DeleteMenuItem.Shortcut = CType(resources.GetObject("mnuFileExportTempData.Shortcut"), System.Windows.Forms.Shortcut)
        Me.DeleteMenuItem.ShowShortcut = CType(resources.GetObject("mnuFileExportTempData.ShowShortcut"), Boolean)
        Me.DeleteMenuItem.Text = resources.GetString("mnuFileExportTempData.Text")
        Me.DeleteMenuItem.Visible = CType(resources.GetObject("mnuFileExportTempData.Visible"), Boolean)
        '
        'FileExportTempDataXml
        '
        Me.FileExportTempDataXml.Enabled = CType(resources.GetObject("mnuFileExportTempDataXML.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FileExportTempDataXml, -1)
        Me.FileExportTempDataXml.Index = 2
        Me.FileExportTempDataXml.OwnerDraw = True
        Me.FileExportTempDataXml.Shortcut = CType(resources.GetObject("mnuFileExportTempDataXML.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileExportTempDataXml.ShowShortcut = CType(resources.GetObject("mnuFileExportTempDataXML.ShowShortcut"), Boolean)
        Me.FileExportTempDataXml.Text = resources.GetString("mnuFileExportTempDataXML.Text")
        Me.FileExportTempDataXml.Visible = CType(resources.GetObject("mnuFileExportTempDataXML.Visible"), Boolean)
        '
        'PreferencesMenuItem
        '
        Me.PreferencesMenuItem.Enabled = CType(resources.GetObject("mnuFileExportRTF.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PreferencesMenuItem, -1)
        Me.PreferencesMenuItem.Index = 3
        Me.PreferencesMenuItem.OwnerDraw = True
        Me.PreferencesMenuItem.Shortcut = CType(resources.GetObject("mnuFileExportRTF.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PreferencesMenuItem.ShowShortcut = CType(resources.GetObject("mnuFileExportRTF.ShowShortcut"), Boolean)
        Me.PreferencesMenuItem.Text = resources.GetString("mnuFileExportRTF.Text")
        Me.PreferencesMenuItem.Visible = CType(resources.GetObject("mnuFileExportRTF.Visible"), Boolean)
        '
        'FileExportTxt
        '
        Me.FileExportTxt.Enabled = CType(resources.GetObject("mnuFileExportTXT.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FileExportTxt, -1)
        Me.FileExportTxt.Index = 4
        Me.FileExportTxt.OwnerDraw = True
        Me.FileExportTxt.Shortcut = CType(resources.GetObject("mnuFileExportTXT.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileExportTxt.ShowShortcut = CType(resources.GetObject("mnuFileExportTXT.ShowShortcut"), Boolean)
        Me.FileExportTxt.Text = resources.GetString("mnuFileExportTXT.Text")
        Me.FileExportTxt.Visible = CType(resources.GetObject("mnuFileExportTXT.Visible"), Boolean)
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Enabled = CType(resources.GetObject("mnuFileExportWizard.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.SelectAllMenuItem, -1)
        Me.SelectAllMenuItem.Index = 5
        Me.SelectAllMenuItem.OwnerDraw = True
        Me.SelectAllMenuItem.Shortcut = CType(resources.GetObject("mnuFileExportWizard.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SelectAllMenuItem.ShowShortcut = CType(resources.GetObject("mnuFileExportWizard.ShowShortcut"), Boolean)
        Me.SelectAllMenuItem.Text = resources.GetString("mnuFileExportWizard.Text")
        Me.SelectAllMenuItem.Visible = CType(resources.GetObject("mnuFileExportWizard.Visible"), Boolean)
        '
        'EditSeparatorMenuItem
        '
        Me.EditSeparatorMenuItem.Enabled = CType(resources.GetObject("MenuItem16.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.EditSeparatorMenuItem, -1)
        Me.EditSeparatorMenuItem.Index = 5
        Me.EditSeparatorMenuItem.OwnerDraw = True
        Me.EditSeparatorMenuItem.Shortcut = CType(resources.GetObject("MenuItem16.Shortcut"), System.Windows.Forms.Shortcut)
        Me.EditSeparatorMenuItem.ShowShortcut = CType(resources.GetObject("MenuItem16.ShowShortcut"), Boolean)
        Me.EditSeparatorMenuItem.Text = resources.GetString("MenuItem16.Text")
        Me.EditSeparatorMenuItem.Visible = CType(resources.GetObject("MenuItem16.Visible"), Boolean)
        '
        'ClickMenuItem38
        '
        Me.ClickMenuItem38.Enabled = CType(resources.GetObject("mnuFilePageSetup.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem38, -1)
        Me.ClickMenuItem38.Index = 6
        Me.ClickMenuItem38.OwnerDraw = True
        Me.ClickMenuItem38.Shortcut = CType(resources.GetObject("mnuFilePageSetup.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem38.ShowShortcut = CType(resources.GetObject("mnuFilePageSetup.ShowShortcut"), Boolean)
        Me.ClickMenuItem38.Text = resources.GetString("mnuFilePageSetup.Text")
        Me.ClickMenuItem38.Visible = CType(resources.GetObject("mnuFilePageSetup.Visible"), Boolean)
        '
        'ClickMenuItem29
        '
        Me.ClickMenuItem29.Enabled = CType(resources.GetObject("mnuFilePrint.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem29, -1)
        Me.ClickMenuItem29.Index = 7
        Me.ClickMenuItem29.OwnerDraw = True
        Me.ClickMenuItem29.Shortcut = CType(resources.GetObject("mnuFilePrint.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem29.ShowShortcut = CType(resources.GetObject("mnuFilePrint.ShowShortcut"), Boolean)
        Me.ClickMenuItem29.Text = resources.GetString("mnuFilePrint.Text")
        Me.ClickMenuItem29.Visible = CType(resources.GetObject("mnuFilePrint.Visible"), Boolean)
        '
        'ClickMenuItem02
        '
        Me.ClickMenuItem02.Enabled = CType(resources.GetObject("mnuFileSelectivePrint.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem02, -1)
        Me.ClickMenuItem02.Index = 8
        Me.ClickMenuItem02.OwnerDraw = True
        Me.ClickMenuItem02.Shortcut = CType(resources.GetObject("mnuFileSelectivePrint.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem02.ShowShortcut = CType(resources.GetObject("mnuFileSelectivePrint.ShowShortcut"), Boolean)
        Me.ClickMenuItem02.Text = resources.GetString("mnuFileSelectivePrint.Text")
        Me.ClickMenuItem02.Visible = CType(resources.GetObject("mnuFileSelectivePrint.Visible"), Boolean)
        '
        'PlainMenuItem01
        '
        Me.PlainMenuItem01.Enabled = CType(resources.GetObject("MenuItem3.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem01, -1)
        Me.PlainMenuItem01.Index = 9
        Me.PlainMenuItem01.OwnerDraw = True
        Me.PlainMenuItem01.Shortcut = CType(resources.GetObject("MenuItem3.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem01.ShowShortcut = CType(resources.GetObject("MenuItem3.ShowShortcut"), Boolean)
        Me.PlainMenuItem01.Text = resources.GetString("MenuItem3.Text")
        Me.PlainMenuItem01.Visible = CType(resources.GetObject("MenuItem3.Visible"), Boolean)
        '
        'ClickMenuItem03
        '
        Me.ClickMenuItem03.Enabled = CType(resources.GetObject("mnuFileExit.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem03, -1)
        Me.ClickMenuItem03.Index = 10
        Me.ClickMenuItem03.OwnerDraw = True
        Me.ClickMenuItem03.Shortcut = CType(resources.GetObject("mnuFileExit.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem03.ShowShortcut = CType(resources.GetObject("mnuFileExit.ShowShortcut"), Boolean)
        Me.ClickMenuItem03.Text = resources.GetString("mnuFileExit.Text")
        Me.ClickMenuItem03.Visible = CType(resources.GetObject("mnuFileExit.Visible"), Boolean)
        '
        'SelectMenuItem01
        '
        Me.SelectMenuItem01.Enabled = CType(resources.GetObject("mnuEdit.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.SelectMenuItem01, -1)
        Me.SelectMenuItem01.Index = 1
        Me.SelectMenuItem01.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ClickMenuItem10, Me.ClickMenuItem09, Me.PlainMenuItem04, Me.ClickMenuItem04, Me.ClickMenuItem05, Me.ClickMenuItem06, Me.StrikethroughMenuItem, Me.PlainMenuItem03, Me.ClickMenuItem08, Me.PlainMenuItem17, Me.ClickMenuItem42, Me.FontMenuItem, Me.RedoMenuItem})
        Me.SelectMenuItem01.OwnerDraw = True
        Me.SelectMenuItem01.Shortcut = CType(resources.GetObject("mnuEdit.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SelectMenuItem01.ShowShortcut = CType(resources.GetObject("mnuEdit.ShowShortcut"), Boolean)
        Me.SelectMenuItem01.Text = resources.GetString("mnuEdit.Text")
        Me.SelectMenuItem01.Visible = CType(resources.GetObject("mnuEdit.Visible"), Boolean)
        '
        'ClickMenuItem10
        '
        Me.ClickMenuItem10.Enabled = CType(resources.GetObject("mnuEditUndo.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem10, -1)
        Me.ClickMenuItem10.Index = 0
        Me.ClickMenuItem10.OwnerDraw = True
        Me.ClickMenuItem10.Shortcut = CType(resources.GetObject("mnuEditUndo.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem10.ShowShortcut = CType(resources.GetObject("mnuEditUndo.ShowShortcut"), Boolean)
        Me.ClickMenuItem10.Text = resources.GetString("mnuEditUndo.Text")
        Me.ClickMenuItem10.Visible = CType(resources.GetObject("mnuEditUndo.Visible"), Boolean)
        '
        'ClickMenuItem09
        '
        Me.ClickMenuItem09.Enabled = CType(resources.GetObject("mnuEditRedo.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem09, -1)
        Me.ClickMenuItem09.Index = 1
        Me.ClickMenuItem09.OwnerDraw = True
        Me.ClickMenuItem09.Shortcut = CType(resources.GetObject("mnuEditRedo.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem09.ShowShortcut = CType(resources.GetObject("mnuEditRedo.ShowShortcut"), Boolean)
        Me.ClickMenuItem09.Text = resources.GetString("mnuEditRedo.Text")
        Me.ClickMenuItem09.Visible = CType(resources.GetObject("mnuEditRedo.Visible"), Boolean)
        '
        'PlainMenuItem04
        '
        Me.PlainMenuItem04.Enabled = CType(resources.GetObject("MenuItem4.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem04, -1)
        Me.PlainMenuItem04.Index = 2
        Me.PlainMenuItem04.OwnerDraw = True
        Me.PlainMenuItem04.Shortcut = CType(resources.GetObject("MenuItem4.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem04.ShowShortcut = CType(resources.GetObject("MenuItem4.ShowShortcut"), Boolean)
        Me.PlainMenuItem04.Text = resources.GetString("MenuItem4.Text")
        Me.PlainMenuItem04.Visible = CType(resources.GetObject("MenuItem4.Visible"), Boolean)
        '
        'ClickMenuItem04
        '
        Me.ClickMenuItem04.Enabled = CType(resources.GetObject("mnuEditCut.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem04, -1)
        Me.ClickMenuItem04.Index = 3
        Me.ClickMenuItem04.OwnerDraw = True
        Me.ClickMenuItem04.Shortcut = CType(resources.GetObject("mnuEditCut.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem04.ShowShortcut = CType(resources.GetObject("mnuEditCut.ShowShortcut"), Boolean)
        Me.ClickMenuItem04.Text = resources.GetString("mnuEditCut.Text")
        Me.ClickMenuItem04.Visible = CType(resources.GetObject("mnuEditCut.Visible"), Boolean)
        '
        'ClickMenuItem05
        '
        Me.ClickMenuItem05.Enabled = CType(resources.GetObject("mnuEditCopy.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem05, -1)
        Me.ClickMenuItem05.Index = 4
        Me.ClickMenuItem05.OwnerDraw = True
        Me.ClickMenuItem05.Shortcut = CType(resources.GetObject("mnuEditCopy.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem05.ShowShortcut = CType(resources.GetObject("mnuEditCopy.ShowShortcut"), Boolean)
        Me.ClickMenuItem05.Text = resources.GetString("mnuEditCopy.Text")
        Me.ClickMenuItem05.Visible = CType(resources.GetObject("mnuEditCopy.Visible"), Boolean)
        '
        'ClickMenuItem06
        '
        Me.ClickMenuItem06.Enabled = CType(resources.GetObject("mnuEditPaste.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem06, -1)
        Me.ClickMenuItem06.Index = 5
        Me.ClickMenuItem06.OwnerDraw = True
        Me.ClickMenuItem06.Shortcut = CType(resources.GetObject("mnuEditPaste.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem06.ShowShortcut = CType(resources.GetObject("mnuEditPaste.ShowShortcut"), Boolean)
        Me.ClickMenuItem06.Text = resources.GetString("mnuEditPaste.Text")
        Me.ClickMenuItem06.Visible = CType(resources.GetObject("mnuEditPaste.Visible"), Boolean)
        '
        'StrikethroughMenuItem
        '
        Me.StrikethroughMenuItem.Enabled = CType(resources.GetObject("mnuEditDelete.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.StrikethroughMenuItem, -1)
        Me.StrikethroughMenuItem.Index = 6
        Me.StrikethroughMenuItem.OwnerDraw = True
        Me.StrikethroughMenuItem.Shortcut = CType(resources.GetObject("mnuEditDelete.Shortcut"), System.Windows.Forms.Shortcut)
        Me.StrikethroughMenuItem.ShowShortcut = CType(resources.GetObject("mnuEditDelete.ShowShortcut"), Boolean)
        Me.StrikethroughMenuItem.Text = resources.GetString("mnuEditDelete.Text")
        Me.StrikethroughMenuItem.Visible = CType(resources.GetObject("mnuEditDelete.Visible"), Boolean)
        '
        'PlainMenuItem03
        '
        Me.PlainMenuItem03.Enabled = CType(resources.GetObject("MenuItem8.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem03, -1)
        Me.PlainMenuItem03.Index = 7
        Me.PlainMenuItem03.OwnerDraw = True
        Me.PlainMenuItem03.Shortcut = CType(resources.GetObject("MenuItem8.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem03.ShowShortcut = CType(resources.GetObject("MenuItem8.ShowShortcut"), Boolean)
        Me.PlainMenuItem03.Text = resources.GetString("MenuItem8.Text")
        Me.PlainMenuItem03.Visible = CType(resources.GetObject("MenuItem8.Visible"), Boolean)
        '
        'ClickMenuItem08
        '
        Me.ClickMenuItem08.Enabled = CType(resources.GetObject("mnuEditSelectAll.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem08, -1)
        Me.ClickMenuItem08.Index = 8
        Me.ClickMenuItem08.OwnerDraw = True
        Me.ClickMenuItem08.Shortcut = CType(resources.GetObject("mnuEditSelectAll.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem08.ShowShortcut = CType(resources.GetObject("mnuEditSelectAll.ShowShortcut"), Boolean)
        Me.ClickMenuItem08.Text = resources.GetString("mnuEditSelectAll.Text")
        Me.ClickMenuItem08.Visible = CType(resources.GetObject("mnuEditSelectAll.Visible"), Boolean)
        '
        'PlainMenuItem17
        '
        Me.PlainMenuItem17.Enabled = CType(resources.GetObject("MenuItem15.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem17, -1)
        Me.PlainMenuItem17.Index = 9
        Me.PlainMenuItem17.OwnerDraw = True
        Me.PlainMenuItem17.Shortcut = CType(resources.GetObject("MenuItem15.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem17.ShowShortcut = CType(resources.GetObject("MenuItem15.ShowShortcut"), Boolean)
        Me.PlainMenuItem17.Text = resources.GetString("MenuItem15.Text")
        Me.PlainMenuItem17.Visible = CType(resources.GetObject("MenuItem15.Visible"), Boolean)
        '
        'ClickMenuItem42
        '
        Me.ClickMenuItem42.Enabled = CType(resources.GetObject("mnuEditFindReplace.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem42, -1)
        Me.ClickMenuItem42.Index = 10
        Me.ClickMenuItem42.OwnerDraw = True
        Me.ClickMenuItem42.Shortcut = CType(resources.GetObject("mnuEditFindReplace.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem42.ShowShortcut = CType(resources.GetObject("mnuEditFindReplace.ShowShortcut"), Boolean)
        Me.ClickMenuItem42.Text = resources.GetString("mnuEditFindReplace.Text")
        Me.ClickMenuItem42.Visible = CType(resources.GetObject("mnuEditFindReplace.Visible"), Boolean)
        '
        'FontMenuItem
        '
        Me.FontMenuItem.Enabled = CType(resources.GetObject("mnuEditFindTopic.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FontMenuItem, -1)
        Me.FontMenuItem.Index = 11
        Me.FontMenuItem.OwnerDraw = True
        Me.FontMenuItem.Shortcut = CType(resources.GetObject("mnuEditFindTopic.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FontMenuItem.ShowShortcut = CType(resources.GetObject("mnuEditFindTopic.ShowShortcut"), Boolean)
        Me.FontMenuItem.Text = resources.GetString("mnuEditFindTopic.Text")
        Me.FontMenuItem.Visible = CType(resources.GetObject("mnuEditFindTopic.Visible"), Boolean)
        '
        'RedoMenuItem
        '
        Me.RedoMenuItem.Enabled = CType(resources.GetObject("mnuEditFindTemplateTopic.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.RedoMenuItem, -1)
        Me.RedoMenuItem.Index = 12
        Me.RedoMenuItem.OwnerDraw = True
        Me.RedoMenuItem.Shortcut = CType(resources.GetObject("mnuEditFindTemplateTopic.Shortcut"), System.Windows.Forms.Shortcut)
        Me.RedoMenuItem.ShowShortcut = CType(resources.GetObject("mnuEditFindTemplateTopic.ShowShortcut"), Boolean)
        Me.RedoMenuItem.Text = resources.GetString("mnuEditFindTemplateTopic.Text")
        Me.RedoMenuItem.Visible = CType(resources.GetObject("mnuEditFindTemplateTopic.Visible"), Boolean)
        '
        'TemplatesMenu
        '
        Me.TemplatesMenu.Enabled = CType(resources.GetObject("mnuView.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.TemplatesMenu, -1)
        Me.TemplatesMenu.Index = 2
        Me.TemplatesMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TemplatesSeparator, Me.LayoutSeparator, Me.CloseMenuItem, Me.ViewExtra, Me.ViewAlwaysOnTop})
        Me.TemplatesMenu.OwnerDraw = True
        Me.TemplatesMenu.Shortcut = CType(resources.GetObject("mnuView.Shortcut"), System.Windows.Forms.Shortcut)
        Me.TemplatesMenu.ShowShortcut = CType(resources.GetObject("mnuView.ShowShortcut"), Boolean)
        Me.TemplatesMenu.Text = resources.GetString("mnuView.Text")
        Me.TemplatesMenu.Visible = CType(resources.GetObject("mnuView.Visible"), Boolean)
        '
        'TemplatesSeparator
        '
        Me.TemplatesSeparator.Enabled = CType(resources.GetObject("mnuViewToolbars.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.TemplatesSeparator, -1)
        Me.TemplatesSeparator.Index = 0
        Me.TemplatesSeparator.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.InsertImageMenuItem, Me.InsertTableMenuItem, Me.InsertLinkMenuItem, Me.InsertHorizontalRuleMenuItem, Me.SpellCheckSeparator, Me.SpellCheckMenuItem})
        Me.TemplatesSeparator.OwnerDraw = True
        Me.TemplatesSeparator.Shortcut = CType(resources.GetObject("mnuViewToolbars.Shortcut"), System.Windows.Forms.Shortcut)
        Me.TemplatesSeparator.ShowShortcut = CType(resources.GetObject("mnuViewToolbars.ShowShortcut"), Boolean)
        Me.TemplatesSeparator.Text = resources.GetString("mnuViewToolbars.Text")
        Me.TemplatesSeparator.Visible = CType(resources.GetObject("mnuViewToolbars.Visible"), Boolean)
        '
        'InsertImageMenuItem
        '
        Me.InsertImageMenuItem.Enabled = CType(resources.GetObject("mnuViewToolbar1.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertImageMenuItem, -1)
        Me.InsertImageMenuItem.Index = 0
        Me.InsertImageMenuItem.OwnerDraw = True
        Me.InsertImageMenuItem.Shortcut = CType(resources.GetObject("mnuViewToolbar1.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertImageMenuItem.ShowShortcut = CType(resources.GetObject("mnuViewToolbar1.ShowShortcut"), Boolean)
        Me.InsertImageMenuItem.Text = resources.GetString("mnuViewToolbar1.Text")
        Me.InsertImageMenuItem.Visible = CType(resources.GetObject("mnuViewToolbar1.Visible"), Boolean)
        '
        'InsertTableMenuItem
        '
        Me.InsertTableMenuItem.Enabled = CType(resources.GetObject("mnuViewToolbar2.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertTableMenuItem, -1)
        Me.InsertTableMenuItem.Index = 1
        Me.InsertTableMenuItem.OwnerDraw = True
        Me.InsertTableMenuItem.Shortcut = CType(resources.GetObject("mnuViewToolbar2.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertTableMenuItem.ShowShortcut = CType(resources.GetObject("mnuViewToolbar2.ShowShortcut"), Boolean)
        Me.InsertTableMenuItem.Text = resources.GetString("mnuViewToolbar2.Text")
        Me.InsertTableMenuItem.Visible = CType(resources.GetObject("mnuViewToolbar2.Visible"), Boolean)
        '
        'InsertLinkMenuItem
        '
        Me.InsertLinkMenuItem.Enabled = CType(resources.GetObject("mnuViewToolbar3.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertLinkMenuItem, -1)
        Me.InsertLinkMenuItem.Index = 2
        Me.InsertLinkMenuItem.OwnerDraw = True
        Me.InsertLinkMenuItem.Shortcut = CType(resources.GetObject("mnuViewToolbar3.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertLinkMenuItem.ShowShortcut = CType(resources.GetObject("mnuViewToolbar3.ShowShortcut"), Boolean)
        Me.InsertLinkMenuItem.Text = resources.GetString("mnuViewToolbar3.Text")
        Me.InsertLinkMenuItem.Visible = CType(resources.GetObject("mnuViewToolbar3.Visible"), Boolean)
        '
        'InsertHorizontalRuleMenuItem
        '
        Me.InsertHorizontalRuleMenuItem.Enabled = CType(resources.GetObject("mnuViewToolbar4.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertHorizontalRuleMenuItem, -1)
        Me.InsertHorizontalRuleMenuItem.Index = 3
        Me.InsertHorizontalRuleMenuItem.OwnerDraw = True
        Me.InsertHorizontalRuleMenuItem.Shortcut = CType(resources.GetObject("mnuViewToolbar4.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertHorizontalRuleMenuItem.ShowShortcut = CType(resources.GetObject("mnuViewToolbar4.ShowShortcut"), Boolean)
        Me.InsertHorizontalRuleMenuItem.Text = resources.GetString("mnuViewToolbar4.Text")
        Me.InsertHorizontalRuleMenuItem.Visible = CType(resources.GetObject("mnuViewToolbar4.Visible"), Boolean)
        '
        'SpellCheckSeparator
        '
        Me.SpellCheckSeparator.Enabled = CType(resources.GetObject("MenuItem14.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.SpellCheckSeparator, -1)
        Me.SpellCheckSeparator.Index = 4
        Me.SpellCheckSeparator.OwnerDraw = True
        Me.SpellCheckSeparator.Shortcut = CType(resources.GetObject("MenuItem14.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SpellCheckSeparator.ShowShortcut = CType(resources.GetObject("MenuItem14.ShowShortcut"), Boolean)
        Me.SpellCheckSeparator.Text = resources.GetString("MenuItem14.Text")
        Me.SpellCheckSeparator.Visible = CType(resources.GetObject("MenuItem14.Visible"), Boolean)
        '
        'SpellCheckMenuItem
        '
        Me.SpellCheckMenuItem.Enabled = CType(resources.GetObject("mnuViewToolbarReset.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.SpellCheckMenuItem, -1)
        Me.SpellCheckMenuItem.Index = 5
        Me.SpellCheckMenuItem.OwnerDraw = True
        Me.SpellCheckMenuItem.Shortcut = CType(resources.GetObject("mnuViewToolbarReset.Shortcut"), System.Windows.Forms.Shortcut)
        Me.SpellCheckMenuItem.ShowShortcut = CType(resources.GetObject("mnuViewToolbarReset.ShowShortcut"), Boolean)
        Me.SpellCheckMenuItem.Text = resources.GetString("mnuViewToolbarReset.Text")
        Me.SpellCheckMenuItem.Visible = CType(resources.GetObject("mnuViewToolbarReset.Visible"), Boolean)
        '
        'LayoutSeparator
        '
        Me.LayoutSeparator.Enabled = CType(resources.GetObject("MenuItem21.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.LayoutSeparator, -1)
        Me.LayoutSeparator.Index = 1
        Me.LayoutSeparator.OwnerDraw = True
        Me.LayoutSeparator.Shortcut = CType(resources.GetObject("MenuItem21.Shortcut"), System.Windows.Forms.Shortcut)
        Me.LayoutSeparator.ShowShortcut = CType(resources.GetObject("MenuItem21.ShowShortcut"), Boolean)
        Me.LayoutSeparator.Text = resources.GetString("MenuItem21.Text")
        Me.LayoutSeparator.Visible = CType(resources.GetObject("MenuItem21.Visible"), Boolean)
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.Enabled = CType(resources.GetObject("mnuViewWordWrap.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.CloseMenuItem, -1)
        Me.CloseMenuItem.Index = 2
        Me.CloseMenuItem.OwnerDraw = True
        Me.CloseMenuItem.Shortcut = CType(resources.GetObject("mnuViewWordWrap.Shortcut"), System.Windows.Forms.Shortcut)
        Me.CloseMenuItem.ShowShortcut = CType(resources.GetObject("mnuViewWordWrap.ShowShortcut"), Boolean)
        Me.CloseMenuItem.Text = resources.GetString("mnuViewWordWrap.Text")
        Me.CloseMenuItem.Visible = CType(resources.GetObject("mnuViewWordWrap.Visible"), Boolean)
        '
        'ViewExtra
        '
        Me.ViewExtra.Enabled = CType(resources.GetObject("MenuItem25.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ViewExtra, -1)
        Me.ViewExtra.Index = 3
        Me.ViewExtra.OwnerDraw = True
        Me.ViewExtra.Shortcut = CType(resources.GetObject("MenuItem25.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewExtra.ShowShortcut = CType(resources.GetObject("MenuItem25.ShowShortcut"), Boolean)
        Me.ViewExtra.Text = resources.GetString("MenuItem25.Text")
        Me.ViewExtra.Visible = CType(resources.GetObject("MenuItem25.Visible"), Boolean)
        '
        'ViewAlwaysOnTop
        '
        Me.ViewAlwaysOnTop.Enabled = CType(resources.GetObject("mnuViewAlwaysOnTop.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ViewAlwaysOnTop, -1)
        Me.ViewAlwaysOnTop.Index = 4
        Me.ViewAlwaysOnTop.OwnerDraw = True
        Me.ViewAlwaysOnTop.Shortcut = CType(resources.GetObject("mnuViewAlwaysOnTop.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ViewAlwaysOnTop.ShowShortcut = CType(resources.GetObject("mnuViewAlwaysOnTop.ShowShortcut"), Boolean)
        Me.ViewAlwaysOnTop.Text = resources.GetString("mnuViewAlwaysOnTop.Text")
        Me.ViewAlwaysOnTop.Visible = CType(resources.GetObject("mnuViewAlwaysOnTop.Visible"), Boolean)
        '
        'ReopenMenu
        '
        Me.ReopenMenu.Enabled = CType(resources.GetObject("mnuInsert.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ReopenMenu, -1)
        Me.ReopenMenu.Index = 3
        Me.ReopenMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.InsertDateTime, Me.InsertSymbol, Me.InsertSeparator, Me.InsertBullets, Me.InsertGraphics, Me.FormatDivider, Me.InsertLinkToFile, Me.InsertQuickLink, Me.InsertHyperlink})
        Me.ReopenMenu.OwnerDraw = True
        Me.ReopenMenu.Shortcut = CType(resources.GetObject("mnuInsert.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ReopenMenu.ShowShortcut = CType(resources.GetObject("mnuInsert.ShowShortcut"), Boolean)
        Me.ReopenMenu.Text = resources.GetString("mnuInsert.Text")
        Me.ReopenMenu.Visible = CType(resources.GetObject("mnuInsert.Visible"), Boolean)
        '
        'InsertDateTime
        '
        Me.InsertDateTime.Enabled = CType(resources.GetObject("mnuInsertDateTime.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertDateTime, -1)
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
        Me.ToolbarMenu.SetImageIndex(Me.InsertSymbol, -1)
        Me.InsertSymbol.Index = 1
        Me.InsertSymbol.OwnerDraw = True
        Me.InsertSymbol.Shortcut = CType(resources.GetObject("mnuInsertSymbol.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertSymbol.ShowShortcut = CType(resources.GetObject("mnuInsertSymbol.ShowShortcut"), Boolean)
        Me.InsertSymbol.Text = resources.GetString("mnuInsertSymbol.Text")
        Me.InsertSymbol.Visible = CType(resources.GetObject("mnuInsertSymbol.Visible"), Boolean)
        '
        'InsertSeparator
        '
        Me.InsertSeparator.Enabled = CType(resources.GetObject("MenuItem28.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertSeparator, -1)
        Me.InsertSeparator.Index = 2
        Me.InsertSeparator.OwnerDraw = True
        Me.InsertSeparator.Shortcut = CType(resources.GetObject("MenuItem28.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertSeparator.ShowShortcut = CType(resources.GetObject("MenuItem28.ShowShortcut"), Boolean)
        Me.InsertSeparator.Text = resources.GetString("MenuItem28.Text")
        Me.InsertSeparator.Visible = CType(resources.GetObject("MenuItem28.Visible"), Boolean)
        '
        'InsertBullets
        '
        Me.InsertBullets.Enabled = CType(resources.GetObject("mnuInsertBullets.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertBullets, -1)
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
        Me.ToolbarMenu.SetImageIndex(Me.InsertGraphics, -1)
        Me.InsertGraphics.Index = 4
        Me.InsertGraphics.OwnerDraw = True
        Me.InsertGraphics.Shortcut = CType(resources.GetObject("mnuInsertGraphics.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertGraphics.ShowShortcut = CType(resources.GetObject("mnuInsertGraphics.ShowShortcut"), Boolean)
        Me.InsertGraphics.Text = resources.GetString("mnuInsertGraphics.Text")
        Me.InsertGraphics.Visible = CType(resources.GetObject("mnuInsertGraphics.Visible"), Boolean)
        '
        'FormatDivider
        '
        Me.FormatDivider.Enabled = CType(resources.GetObject("MenuItem20.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FormatDivider, -1)
        Me.FormatDivider.Index = 5
        Me.FormatDivider.OwnerDraw = True
        Me.FormatDivider.Shortcut = CType(resources.GetObject("MenuItem20.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatDivider.ShowShortcut = CType(resources.GetObject("MenuItem20.ShowShortcut"), Boolean)
        Me.FormatDivider.Text = resources.GetString("MenuItem20.Text")
        Me.FormatDivider.Visible = CType(resources.GetObject("MenuItem20.Visible"), Boolean)
        '
        'InsertLinkToFile
        '
        Me.InsertLinkToFile.Enabled = CType(resources.GetObject("mnuInsertLinkToFile.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertLinkToFile, -1)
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
        Me.ToolbarMenu.SetImageIndex(Me.InsertQuickLink, -1)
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
        Me.ToolbarMenu.SetImageIndex(Me.InsertHyperlink, -1)
        Me.InsertHyperlink.Index = 8
        Me.InsertHyperlink.OwnerDraw = True
        Me.InsertHyperlink.Shortcut = CType(resources.GetObject("mnuInsertHyperlink.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertHyperlink.ShowShortcut = CType(resources.GetObject("mnuInsertHyperlink.ShowShortcut"), Boolean)
        Me.InsertHyperlink.Text = resources.GetString("mnuInsertHyperlink.Text")
        Me.InsertHyperlink.Visible = CType(resources.GetObject("mnuInsertHyperlink.Visible"), Boolean)
        '
        'LayoutMenu
        '
        Me.LayoutMenu.Enabled = CType(resources.GetObject("mnuFormat.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.LayoutMenu, -1)
        Me.LayoutMenu.Index = 4
        Me.LayoutMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.FormatFont, Me.InsertDivider, Me.FormatChangeCase, Me.FormatBackground})
        Me.LayoutMenu.OwnerDraw = True
        Me.LayoutMenu.Shortcut = CType(resources.GetObject("mnuFormat.Shortcut"), System.Windows.Forms.Shortcut)
        Me.LayoutMenu.ShowShortcut = CType(resources.GetObject("mnuFormat.ShowShortcut"), Boolean)
        Me.LayoutMenu.Text = resources.GetString("mnuFormat.Text")
        Me.LayoutMenu.Visible = CType(resources.GetObject("mnuFormat.Visible"), Boolean)
        '
        'FormatFont
        '
        Me.FormatFont.Enabled = CType(resources.GetObject("mnuFormatFont.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FormatFont, -1)
        Me.FormatFont.Index = 0
        Me.FormatFont.OwnerDraw = True
        Me.FormatFont.Shortcut = CType(resources.GetObject("mnuFormatFont.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatFont.ShowShortcut = CType(resources.GetObject("mnuFormatFont.ShowShortcut"), Boolean)
        Me.FormatFont.Text = resources.GetString("mnuFormatFont.Text")
        Me.FormatFont.Visible = CType(resources.GetObject("mnuFormatFont.Visible"), Boolean)
        '
        'InsertDivider
        '
        Me.InsertDivider.Enabled = CType(resources.GetObject("MenuItem36.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.InsertDivider, -1)
        Me.InsertDivider.Index = 1
        Me.InsertDivider.OwnerDraw = True
        Me.InsertDivider.Shortcut = CType(resources.GetObject("MenuItem36.Shortcut"), System.Windows.Forms.Shortcut)
        Me.InsertDivider.ShowShortcut = CType(resources.GetObject("MenuItem36.ShowShortcut"), Boolean)
        Me.InsertDivider.Text = resources.GetString("MenuItem36.Text")
        Me.InsertDivider.Visible = CType(resources.GetObject("MenuItem36.Visible"), Boolean)
        '
        'FormatChangeCase
        '
        Me.FormatChangeCase.Enabled = CType(resources.GetObject("mnuFormatChangeCase.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FormatChangeCase, -1)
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
        Me.ToolbarMenu.SetImageIndex(Me.FormatChangeCaseUpper, -1)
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
        Me.ToolbarMenu.SetImageIndex(Me.FormatChangeCaseLower, -1)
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
        Me.ToolbarMenu.SetImageIndex(Me.FormatChangeCaseProper, -1)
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
        Me.ToolbarMenu.SetImageIndex(Me.FormatChangeCaseToggle, -1)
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
        Me.ToolbarMenu.SetImageIndex(Me.FormatBackground, -1)
        Me.FormatBackground.Index = 3
        Me.FormatBackground.OwnerDraw = True
        Me.FormatBackground.Shortcut = CType(resources.GetObject("mnuFormatBackground.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FormatBackground.ShowShortcut = CType(resources.GetObject("mnuFormatBackground.ShowShortcut"), Boolean)
        Me.FormatBackground.Text = resources.GetString("mnuFormatBackground.Text")
        Me.FormatBackground.Visible = CType(resources.GetObject("mnuFormatBackground.Visible"), Boolean)
        '
        'PlainMenuItem18
        '
        Me.PlainMenuItem18.Enabled = CType(resources.GetObject("mnuBookmarks.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem18, -1)
        Me.PlainMenuItem18.Index = 5
        Me.PlainMenuItem18.OwnerDraw = True
        Me.PlainMenuItem18.Shortcut = CType(resources.GetObject("mnuBookmarks.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem18.ShowShortcut = CType(resources.GetObject("mnuBookmarks.ShowShortcut"), Boolean)
        Me.PlainMenuItem18.Text = resources.GetString("mnuBookmarks.Text")
        Me.PlainMenuItem18.Visible = CType(resources.GetObject("mnuBookmarks.Visible"), Boolean)
        '
        'FileMenu
        '
        Me.FileMenu.Enabled = CType(resources.GetObject("mnuTemplates.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FileMenu, -1)
        Me.FileMenu.Index = 6
        Me.FileMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AboutMenuItem, Me.FontSizeMenuItem, Me.ReadOnlyMenuItem, Me.UndoMenuItem, Me.ToggleSeparator, Me.ToolsSeparator})
        Me.FileMenu.OwnerDraw = True
        Me.FileMenu.Shortcut = CType(resources.GetObject("mnuTemplates.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileMenu.ShowShortcut = CType(resources.GetObject("mnuTemplates.ShowShortcut"), Boolean)
        Me.FileMenu.Text = resources.GetString("mnuTemplates.Text")
        Me.FileMenu.Visible = CType(resources.GetObject("mnuTemplates.Visible"), Boolean)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Enabled = CType(resources.GetObject("mnuTemplatesSelect.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.AboutMenuItem, -1)
        Me.AboutMenuItem.Index = 0
        Me.AboutMenuItem.OwnerDraw = True
        Me.AboutMenuItem.Shortcut = CType(resources.GetObject("mnuTemplatesSelect.Shortcut"), System.Windows.Forms.Shortcut)
        Me.AboutMenuItem.ShowShortcut = CType(resources.GetObject("mnuTemplatesSelect.ShowShortcut"), Boolean)
        Me.AboutMenuItem.Text = resources.GetString("mnuTemplatesSelect.Text")
        Me.AboutMenuItem.Visible = CType(resources.GetObject("mnuTemplatesSelect.Visible"), Boolean)
        '
        'FontSizeMenuItem
        '
        Me.FontSizeMenuItem.Enabled = CType(resources.GetObject("mnuTemplatesOrganise.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FontSizeMenuItem, -1)
        Me.FontSizeMenuItem.Index = 1
        Me.FontSizeMenuItem.OwnerDraw = True
        Me.FontSizeMenuItem.Shortcut = CType(resources.GetObject("mnuTemplatesOrganise.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FontSizeMenuItem.ShowShortcut = CType(resources.GetObject("mnuTemplatesOrganise.ShowShortcut"), Boolean)
        Me.FontSizeMenuItem.Text = resources.GetString("mnuTemplatesOrganise.Text")
        Me.FontSizeMenuItem.Visible = CType(resources.GetObject("mnuTemplatesOrganise.Visible"), Boolean)
        '
        'ReadOnlyMenuItem
        '
        Me.ReadOnlyMenuItem.Enabled = CType(resources.GetObject("mnuTemplatesRapidEntry.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ReadOnlyMenuItem, -1)
        Me.ReadOnlyMenuItem.Index = 2
        Me.ReadOnlyMenuItem.OwnerDraw = True
        Me.ReadOnlyMenuItem.Shortcut = CType(resources.GetObject("mnuTemplatesRapidEntry.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ReadOnlyMenuItem.ShowShortcut = CType(resources.GetObject("mnuTemplatesRapidEntry.ShowShortcut"), Boolean)
        Me.ReadOnlyMenuItem.Text = resources.GetString("mnuTemplatesRapidEntry.Text")
        Me.ReadOnlyMenuItem.Visible = CType(resources.GetObject("mnuTemplatesRapidEntry.Visible"), Boolean)
        '
        'UndoMenuItem
        '
        Me.UndoMenuItem.Enabled = CType(resources.GetObject("mnuTemplateToRTF.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.UndoMenuItem, -1)
        Me.UndoMenuItem.Index = 3
        Me.UndoMenuItem.OwnerDraw = True
        Me.UndoMenuItem.Shortcut = CType(resources.GetObject("mnuTemplateToRTF.Shortcut"), System.Windows.Forms.Shortcut)
        Me.UndoMenuItem.ShowShortcut = CType(resources.GetObject("mnuTemplateToRTF.ShowShortcut"), Boolean)
        Me.UndoMenuItem.Text = resources.GetString("mnuTemplateToRTF.Text")
        Me.UndoMenuItem.Visible = CType(resources.GetObject("mnuTemplateToRTF.Visible"), Boolean)
        '
        'ToggleSeparator
        '
        Me.ToggleSeparator.Enabled = CType(resources.GetObject("mnuTemplateTextSize.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ToggleSeparator, -1)
        Me.ToggleSeparator.Index = 4
        Me.ToggleSeparator.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ZoomInMenuItem, Me.ZoomOutMenuItem})
        Me.ToggleSeparator.OwnerDraw = True
        Me.ToggleSeparator.Shortcut = CType(resources.GetObject("mnuTemplateTextSize.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ToggleSeparator.ShowShortcut = CType(resources.GetObject("mnuTemplateTextSize.ShowShortcut"), Boolean)
        Me.ToggleSeparator.Text = resources.GetString("mnuTemplateTextSize.Text")
        Me.ToggleSeparator.Visible = CType(resources.GetObject("mnuTemplateTextSize.Visible"), Boolean)
        '
        'ZoomInMenuItem
        '
        Me.ZoomInMenuItem.Enabled = CType(resources.GetObject("mnuTemplateTextSizeLarger.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ZoomInMenuItem, -1)
        Me.ZoomInMenuItem.Index = 0
        Me.ZoomInMenuItem.OwnerDraw = True
        Me.ZoomInMenuItem.Shortcut = CType(resources.GetObject("mnuTemplateTextSizeLarger.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ZoomInMenuItem.ShowShortcut = CType(resources.GetObject("mnuTemplateTextSizeLarger.ShowShortcut"), Boolean)
        Me.ZoomInMenuItem.Text = resources.GetString("mnuTemplateTextSizeLarger.Text")
        Me.ZoomInMenuItem.Visible = CType(resources.GetObject("mnuTemplateTextSizeLarger.Visible"), Boolean)
        '
        'ZoomOutMenuItem
        '
        Me.ZoomOutMenuItem.Enabled = CType(resources.GetObject("mnuTemplateTextSizeSmaller.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ZoomOutMenuItem, -1)
        Me.ZoomOutMenuItem.Index = 1
        Me.ZoomOutMenuItem.OwnerDraw = True
        Me.ZoomOutMenuItem.Shortcut = CType(resources.GetObject("mnuTemplateTextSizeSmaller.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ZoomOutMenuItem.ShowShortcut = CType(resources.GetObject("mnuTemplateTextSizeSmaller.ShowShortcut"), Boolean)
        Me.ZoomOutMenuItem.Text = resources.GetString("mnuTemplateTextSizeSmaller.Text")
        Me.ZoomOutMenuItem.Visible = CType(resources.GetObject("mnuTemplateTextSizeSmaller.Visible"), Boolean)
        '
        'ToolsSeparator
        '
        Me.ToolsSeparator.Enabled = CType(resources.GetObject("mnuTemplatesSep.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ToolsSeparator, -1)
        Me.ToolsSeparator.Index = 5
        Me.ToolsSeparator.OwnerDraw = True
        Me.ToolsSeparator.Shortcut = CType(resources.GetObject("mnuTemplatesSep.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ToolsSeparator.ShowShortcut = CType(resources.GetObject("mnuTemplatesSep.ShowShortcut"), Boolean)
        Me.ToolsSeparator.Text = resources.GetString("mnuTemplatesSep.Text")
        Me.ToolsSeparator.Visible = CType(resources.GetObject("mnuTemplatesSep.Visible"), Boolean)
        '
        'PlainMenuItem11
        '
        Me.PlainMenuItem11.Enabled = CType(resources.GetObject("mnuTools.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem11, -1)
        Me.PlainMenuItem11.Index = 7
        Me.PlainMenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.WordWrapMenuItem, Me.RecentFilesSeparator, Me.ClickMenuItem34, Me.ClickMenuItem40, Me.ClickMenuItem41, Me.PlainMenuItem15, Me.ClickMenuItem26})
        Me.PlainMenuItem11.OwnerDraw = True
        Me.PlainMenuItem11.Shortcut = CType(resources.GetObject("mnuTools.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem11.ShowShortcut = CType(resources.GetObject("mnuTools.ShowShortcut"), Boolean)
        Me.PlainMenuItem11.Text = resources.GetString("mnuTools.Text")
        Me.PlainMenuItem11.Visible = CType(resources.GetObject("mnuTools.Visible"), Boolean)
        '
        'WordWrapMenuItem
        '
        Me.WordWrapMenuItem.Enabled = CType(resources.GetObject("mnuToolsSpelling.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.WordWrapMenuItem, -1)
        Me.WordWrapMenuItem.Index = 0
        Me.WordWrapMenuItem.OwnerDraw = True
        Me.WordWrapMenuItem.Shortcut = CType(resources.GetObject("mnuToolsSpelling.Shortcut"), System.Windows.Forms.Shortcut)
        Me.WordWrapMenuItem.ShowShortcut = CType(resources.GetObject("mnuToolsSpelling.ShowShortcut"), Boolean)
        Me.WordWrapMenuItem.Text = resources.GetString("mnuToolsSpelling.Text")
        Me.WordWrapMenuItem.Visible = CType(resources.GetObject("mnuToolsSpelling.Visible"), Boolean)
        '
        'RecentFilesSeparator
        '
        Me.RecentFilesSeparator.Enabled = CType(resources.GetObject("MenuItem17.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.RecentFilesSeparator, -1)
        Me.RecentFilesSeparator.Index = 1
        Me.RecentFilesSeparator.OwnerDraw = True
        Me.RecentFilesSeparator.Shortcut = CType(resources.GetObject("MenuItem17.Shortcut"), System.Windows.Forms.Shortcut)
        Me.RecentFilesSeparator.ShowShortcut = CType(resources.GetObject("MenuItem17.ShowShortcut"), Boolean)
        Me.RecentFilesSeparator.Text = resources.GetString("MenuItem17.Text")
        Me.RecentFilesSeparator.Visible = CType(resources.GetObject("MenuItem17.Visible"), Boolean)
        '
        'ClickMenuItem34
        '
        Me.ClickMenuItem34.Enabled = CType(resources.GetObject("mnuToolsRefresh.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem34, -1)
        Me.ClickMenuItem34.Index = 2
        Me.ClickMenuItem34.OwnerDraw = True
        Me.ClickMenuItem34.Shortcut = CType(resources.GetObject("mnuToolsRefresh.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem34.ShowShortcut = CType(resources.GetObject("mnuToolsRefresh.ShowShortcut"), Boolean)
        Me.ClickMenuItem34.Text = resources.GetString("mnuToolsRefresh.Text")
        Me.ClickMenuItem34.Visible = CType(resources.GetObject("mnuToolsRefresh.Visible"), Boolean)
        '
        'ClickMenuItem40
        '
        Me.ClickMenuItem40.Enabled = CType(resources.GetObject("mnuToolsExpandAll.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem40, -1)
        Me.ClickMenuItem40.Index = 3
        Me.ClickMenuItem40.OwnerDraw = True
        Me.ClickMenuItem40.Shortcut = CType(resources.GetObject("mnuToolsExpandAll.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem40.ShowShortcut = CType(resources.GetObject("mnuToolsExpandAll.ShowShortcut"), Boolean)
        Me.ClickMenuItem40.Text = resources.GetString("mnuToolsExpandAll.Text")
        Me.ClickMenuItem40.Visible = CType(resources.GetObject("mnuToolsExpandAll.Visible"), Boolean)
        '
        'ClickMenuItem41
        '
        Me.ClickMenuItem41.Enabled = CType(resources.GetObject("mnuToolsCollapseAll.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem41, -1)
        Me.ClickMenuItem41.Index = 4
        Me.ClickMenuItem41.OwnerDraw = True
        Me.ClickMenuItem41.Shortcut = CType(resources.GetObject("mnuToolsCollapseAll.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem41.ShowShortcut = CType(resources.GetObject("mnuToolsCollapseAll.ShowShortcut"), Boolean)
        Me.ClickMenuItem41.Text = resources.GetString("mnuToolsCollapseAll.Text")
        Me.ClickMenuItem41.Visible = CType(resources.GetObject("mnuToolsCollapseAll.Visible"), Boolean)
        '
        'PlainMenuItem15
        '
        Me.PlainMenuItem15.Enabled = CType(resources.GetObject("MenuItem13.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem15, -1)
        Me.PlainMenuItem15.Index = 5
        Me.PlainMenuItem15.OwnerDraw = True
        Me.PlainMenuItem15.Shortcut = CType(resources.GetObject("MenuItem13.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem15.ShowShortcut = CType(resources.GetObject("MenuItem13.ShowShortcut"), Boolean)
        Me.PlainMenuItem15.Text = resources.GetString("MenuItem13.Text")
        Me.PlainMenuItem15.Visible = CType(resources.GetObject("MenuItem13.Visible"), Boolean)
        '
        'ClickMenuItem26
        '
        Me.ClickMenuItem26.Enabled = CType(resources.GetObject("mnuToolsOptions.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem26, -1)
        Me.ClickMenuItem26.Index = 6
        Me.ClickMenuItem26.OwnerDraw = True
        Me.ClickMenuItem26.Shortcut = CType(resources.GetObject("mnuToolsOptions.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem26.ShowShortcut = CType(resources.GetObject("mnuToolsOptions.ShowShortcut"), Boolean)
        Me.ClickMenuItem26.Text = resources.GetString("mnuToolsOptions.Text")
        Me.ClickMenuItem26.Visible = CType(resources.GetObject("mnuToolsOptions.Visible"), Boolean)
        '
        'PlainMenuItem02
        '
        Me.PlainMenuItem02.Enabled = CType(resources.GetObject("mnuHelp.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem02, -1)
        Me.PlainMenuItem02.Index = 8
        Me.PlainMenuItem02.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ImportMenuItem, Me.ClickMenuItem20, Me.PlainMenuItem08, Me.ClickMenuItem21, Me.ClickMenuItem24, Me.UnderlineMenuItem, Me.ClickMenuItem23, Me.PlainMenuItem10, Me.ClickMenuItem18, Me.ClickMenuItem25, Me.LineNumbersMenuItem, Me.StatusBarMenuItem, Me.PlainMenuItem09, Me.ClickMenuItem22, Me.ClickMenuItem07})
        Me.PlainMenuItem02.OwnerDraw = True
        Me.PlainMenuItem02.Shortcut = CType(resources.GetObject("mnuHelp.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem02.ShowShortcut = CType(resources.GetObject("mnuHelp.ShowShortcut"), Boolean)
        Me.PlainMenuItem02.Text = resources.GetString("mnuHelp.Text")
        Me.PlainMenuItem02.Visible = CType(resources.GetObject("mnuHelp.Visible"), Boolean)
        '
        'ImportMenuItem
        '
        Me.ImportMenuItem.Enabled = CType(resources.GetObject("mnuHelpTopics.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ImportMenuItem, -1)
        Me.ImportMenuItem.Index = 0
        Me.ImportMenuItem.OwnerDraw = True
        Me.ImportMenuItem.Shortcut = CType(resources.GetObject("mnuHelpTopics.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ImportMenuItem.ShowShortcut = CType(resources.GetObject("mnuHelpTopics.ShowShortcut"), Boolean)
        Me.ImportMenuItem.Text = resources.GetString("mnuHelpTopics.Text")
        Me.ImportMenuItem.Visible = CType(resources.GetObject("mnuHelpTopics.Visible"), Boolean)
        '
        'ClickMenuItem20
        '
        Me.ClickMenuItem20.Enabled = CType(resources.GetObject("mnuHelpGettingStarted.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem20, -1)
        Me.ClickMenuItem20.Index = 1
        Me.ClickMenuItem20.OwnerDraw = True
        Me.ClickMenuItem20.Shortcut = CType(resources.GetObject("mnuHelpGettingStarted.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem20.ShowShortcut = CType(resources.GetObject("mnuHelpGettingStarted.ShowShortcut"), Boolean)
        Me.ClickMenuItem20.Text = resources.GetString("mnuHelpGettingStarted.Text")
        Me.ClickMenuItem20.Visible = CType(resources.GetObject("mnuHelpGettingStarted.Visible"), Boolean)
        '
        'PlainMenuItem08
        '
        Me.PlainMenuItem08.Enabled = CType(resources.GetObject("MenuItem1.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem08, -1)
        Me.PlainMenuItem08.Index = 2
        Me.PlainMenuItem08.OwnerDraw = True
        Me.PlainMenuItem08.Shortcut = CType(resources.GetObject("MenuItem1.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem08.ShowShortcut = CType(resources.GetObject("MenuItem1.ShowShortcut"), Boolean)
        Me.PlainMenuItem08.Text = resources.GetString("MenuItem1.Text")
        Me.PlainMenuItem08.Visible = CType(resources.GetObject("MenuItem1.Visible"), Boolean)
        '
        'ClickMenuItem21
        '
        Me.ClickMenuItem21.Enabled = CType(resources.GetObject("mnuHelpStartup.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem21, -1)
        Me.ClickMenuItem21.Index = 3
        Me.ClickMenuItem21.OwnerDraw = True
        Me.ClickMenuItem21.Shortcut = CType(resources.GetObject("mnuHelpStartup.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem21.ShowShortcut = CType(resources.GetObject("mnuHelpStartup.ShowShortcut"), Boolean)
        Me.ClickMenuItem21.Text = resources.GetString("mnuHelpStartup.Text")
        Me.ClickMenuItem21.Visible = CType(resources.GetObject("mnuHelpStartup.Visible"), Boolean)
        '
        'ClickMenuItem24
        '
        Me.ClickMenuItem24.Enabled = CType(resources.GetObject("mnuHelpCFU.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem24, -1)
        Me.ClickMenuItem24.Index = 4
        Me.ClickMenuItem24.OwnerDraw = True
        Me.ClickMenuItem24.Shortcut = CType(resources.GetObject("mnuHelpCFU.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem24.ShowShortcut = CType(resources.GetObject("mnuHelpCFU.ShowShortcut"), Boolean)
        Me.ClickMenuItem24.Text = resources.GetString("mnuHelpCFU.Text")
        Me.ClickMenuItem24.Visible = CType(resources.GetObject("mnuHelpCFU.Visible"), Boolean)
        '
        'UnderlineMenuItem
        '
        Me.UnderlineMenuItem.Enabled = CType(resources.GetObject("mnuHelpInstallPack.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.UnderlineMenuItem, -1)
        Me.UnderlineMenuItem.Index = 5
        Me.UnderlineMenuItem.OwnerDraw = True
        Me.UnderlineMenuItem.Shortcut = CType(resources.GetObject("mnuHelpInstallPack.Shortcut"), System.Windows.Forms.Shortcut)
        Me.UnderlineMenuItem.ShowShortcut = CType(resources.GetObject("mnuHelpInstallPack.ShowShortcut"), Boolean)
        Me.UnderlineMenuItem.Text = resources.GetString("mnuHelpInstallPack.Text")
        Me.UnderlineMenuItem.Visible = CType(resources.GetObject("mnuHelpInstallPack.Visible"), Boolean)
        '
        'ClickMenuItem23
        '
        Me.ClickMenuItem23.Enabled = CType(resources.GetObject("mnuHelpSupport.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem23, -1)
        Me.ClickMenuItem23.Index = 6
        Me.ClickMenuItem23.OwnerDraw = True
        Me.ClickMenuItem23.Shortcut = CType(resources.GetObject("mnuHelpSupport.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem23.ShowShortcut = CType(resources.GetObject("mnuHelpSupport.ShowShortcut"), Boolean)
        Me.ClickMenuItem23.Text = resources.GetString("mnuHelpSupport.Text")
        Me.ClickMenuItem23.Visible = CType(resources.GetObject("mnuHelpSupport.Visible"), Boolean)
        '
        'PlainMenuItem10
        '
        Me.PlainMenuItem10.Enabled = CType(resources.GetObject("MenuItem9.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem10, -1)
        Me.PlainMenuItem10.Index = 7
        Me.PlainMenuItem10.OwnerDraw = True
        Me.PlainMenuItem10.Shortcut = CType(resources.GetObject("MenuItem9.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem10.ShowShortcut = CType(resources.GetObject("MenuItem9.ShowShortcut"), Boolean)
        Me.PlainMenuItem10.Text = resources.GetString("MenuItem9.Text")
        Me.PlainMenuItem10.Visible = CType(resources.GetObject("MenuItem9.Visible"), Boolean)
        '
        'ClickMenuItem18
        '
        Me.ClickMenuItem18.Enabled = CType(resources.GetObject("mnuHelpBuy.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem18, -1)
        Me.ClickMenuItem18.Index = 8
        Me.ClickMenuItem18.OwnerDraw = True
        Me.ClickMenuItem18.Shortcut = CType(resources.GetObject("mnuHelpBuy.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem18.ShowShortcut = CType(resources.GetObject("mnuHelpBuy.ShowShortcut"), Boolean)
        Me.ClickMenuItem18.Text = resources.GetString("mnuHelpBuy.Text")
        Me.ClickMenuItem18.Visible = CType(resources.GetObject("mnuHelpBuy.Visible"), Boolean)
        '
        'ClickMenuItem25
        '
        Me.ClickMenuItem25.Enabled = CType(resources.GetObject("mnuHelpTipDay.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem25, -1)
        Me.ClickMenuItem25.Index = 9
        Me.ClickMenuItem25.OwnerDraw = True
        Me.ClickMenuItem25.Shortcut = CType(resources.GetObject("mnuHelpTipDay.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem25.ShowShortcut = CType(resources.GetObject("mnuHelpTipDay.ShowShortcut"), Boolean)
        Me.ClickMenuItem25.Text = resources.GetString("mnuHelpTipDay.Text")
        Me.ClickMenuItem25.Visible = CType(resources.GetObject("mnuHelpTipDay.Visible"), Boolean)
        '
        'LineNumbersMenuItem
        '
        Me.LineNumbersMenuItem.Enabled = CType(resources.GetObject("mnuHelpSubscribe.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.LineNumbersMenuItem, -1)
        Me.LineNumbersMenuItem.Index = 10
        Me.LineNumbersMenuItem.OwnerDraw = True
        Me.LineNumbersMenuItem.Shortcut = CType(resources.GetObject("mnuHelpSubscribe.Shortcut"), System.Windows.Forms.Shortcut)
        Me.LineNumbersMenuItem.ShowShortcut = CType(resources.GetObject("mnuHelpSubscribe.ShowShortcut"), Boolean)
        Me.LineNumbersMenuItem.Text = resources.GetString("mnuHelpSubscribe.Text")
        Me.LineNumbersMenuItem.Visible = CType(resources.GetObject("mnuHelpSubscribe.Visible"), Boolean)
        '
        'StatusBarMenuItem
        '
        Me.StatusBarMenuItem.Enabled = CType(resources.GetObject("mnuHelpEnterCode.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.StatusBarMenuItem, -1)
        Me.StatusBarMenuItem.Index = 11
        Me.StatusBarMenuItem.OwnerDraw = True
        Me.StatusBarMenuItem.Shortcut = CType(resources.GetObject("mnuHelpEnterCode.Shortcut"), System.Windows.Forms.Shortcut)
        Me.StatusBarMenuItem.ShowShortcut = CType(resources.GetObject("mnuHelpEnterCode.ShowShortcut"), Boolean)
        Me.StatusBarMenuItem.Text = resources.GetString("mnuHelpEnterCode.Text")
        Me.StatusBarMenuItem.Visible = CType(resources.GetObject("mnuHelpEnterCode.Visible"), Boolean)
        '
        'PlainMenuItem09
        '
        Me.PlainMenuItem09.Enabled = CType(resources.GetObject("MenuItem6.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem09, -1)
        Me.PlainMenuItem09.Index = 12
        Me.PlainMenuItem09.OwnerDraw = True
        Me.PlainMenuItem09.Shortcut = CType(resources.GetObject("MenuItem6.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem09.ShowShortcut = CType(resources.GetObject("MenuItem6.ShowShortcut"), Boolean)
        Me.PlainMenuItem09.Text = resources.GetString("MenuItem6.Text")
        Me.PlainMenuItem09.Visible = CType(resources.GetObject("MenuItem6.Visible"), Boolean)
        '
        'ClickMenuItem22
        '
        Me.ClickMenuItem22.Enabled = CType(resources.GetObject("mnuHelpLicense.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem22, -1)
        Me.ClickMenuItem22.Index = 13
        Me.ClickMenuItem22.OwnerDraw = True
        Me.ClickMenuItem22.Shortcut = CType(resources.GetObject("mnuHelpLicense.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem22.ShowShortcut = CType(resources.GetObject("mnuHelpLicense.ShowShortcut"), Boolean)
        Me.ClickMenuItem22.Text = resources.GetString("mnuHelpLicense.Text")
        Me.ClickMenuItem22.Visible = CType(resources.GetObject("mnuHelpLicense.Visible"), Boolean)
        '
        'ClickMenuItem07
        '
        Me.ClickMenuItem07.Enabled = CType(resources.GetObject("mnuHelpAbout.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem07, -1)
        Me.ClickMenuItem07.Index = 14
        Me.ClickMenuItem07.OwnerDraw = True
        Me.ClickMenuItem07.Shortcut = CType(resources.GetObject("mnuHelpAbout.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem07.ShowShortcut = CType(resources.GetObject("mnuHelpAbout.ShowShortcut"), Boolean)
        Me.ClickMenuItem07.Text = resources.GetString("mnuHelpAbout.Text")
        Me.ClickMenuItem07.Visible = CType(resources.GetObject("mnuHelpAbout.Visible"), Boolean)
        '
        'ClickMenuItem43
        '
        Me.ClickMenuItem43.Enabled = CType(resources.GetObject("mnuBookmarksAdd.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem43, -1)
        Me.ClickMenuItem43.Index = -1
        Me.ClickMenuItem43.OwnerDraw = True
        Me.ClickMenuItem43.Shortcut = CType(resources.GetObject("mnuBookmarksAdd.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem43.ShowShortcut = CType(resources.GetObject("mnuBookmarksAdd.ShowShortcut"), Boolean)
        Me.ClickMenuItem43.Text = resources.GetString("mnuBookmarksAdd.Text")
        Me.ClickMenuItem43.Visible = CType(resources.GetObject("mnuBookmarksAdd.Visible"), Boolean)
        '
        'NewPageMenuItem
        '
        Me.NewPageMenuItem.Enabled = CType(resources.GetObject("mnuBookmarksRemove.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.NewPageMenuItem, -1)
        Me.NewPageMenuItem.Index = -1
        Me.NewPageMenuItem.OwnerDraw = True
        Me.NewPageMenuItem.Shortcut = CType(resources.GetObject("mnuBookmarksRemove.Shortcut"), System.Windows.Forms.Shortcut)
        Me.NewPageMenuItem.ShowShortcut = CType(resources.GetObject("mnuBookmarksRemove.ShowShortcut"), Boolean)
        Me.NewPageMenuItem.Text = resources.GetString("mnuBookmarksRemove.Text")
        Me.NewPageMenuItem.Visible = CType(resources.GetObject("mnuBookmarksRemove.Visible"), Boolean)
        '
        'FileSeparatorMenuItem
        '
        Me.FileSeparatorMenuItem.Enabled = CType(resources.GetObject("MenuItem19.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.FileSeparatorMenuItem, -1)
        Me.FileSeparatorMenuItem.Index = -1
        Me.FileSeparatorMenuItem.OwnerDraw = True
        Me.FileSeparatorMenuItem.Shortcut = CType(resources.GetObject("MenuItem19.Shortcut"), System.Windows.Forms.Shortcut)
        Me.FileSeparatorMenuItem.ShowShortcut = CType(resources.GetObject("MenuItem19.ShowShortcut"), Boolean)
        Me.FileSeparatorMenuItem.Text = resources.GetString("MenuItem19.Text")
        Me.FileSeparatorMenuItem.Visible = CType(resources.GetObject("MenuItem19.Visible"), Boolean)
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
        'AutoSaveTimer
        '
        Me.AutoSaveTimer.Interval = 700
        '
        'NoteEditor
        '
        Me.NoteEditor.AccessibleDescription = CType(resources.GetObject("RichTextBox2.AccessibleDescription"), String)
        Me.NoteEditor.AccessibleName = CType(resources.GetObject("RichTextBox2.AccessibleName"), String)
        Me.NoteEditor.Anchor = CType(resources.GetObject("RichTextBox2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.NoteEditor.AutoSize = CType(resources.GetObject("RichTextBox2.AutoSize"), Boolean)
        Me.NoteEditor.BackgroundImage = CType(resources.GetObject("RichTextBox2.BackgroundImage"), System.Drawing.Image)
        Me.NoteEditor.BulletIndent = CType(resources.GetObject("RichTextBox2.BulletIndent"), Integer)
        Me.NoteEditor.Dock = CType(resources.GetObject("RichTextBox2.Dock"), System.Windows.Forms.DockStyle)
        Me.NoteEditor.Enabled = CType(resources.GetObject("RichTextBox2.Enabled"), Boolean)
        Me.NoteEditor.Font = CType(resources.GetObject("RichTextBox2.Font"), System.Drawing.Font)
        Me.NoteEditor.ImeMode = CType(resources.GetObject("RichTextBox2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.NoteEditor.Location = CType(resources.GetObject("RichTextBox2.Location"), System.Drawing.Point)
        Me.NoteEditor.MaxLength = CType(resources.GetObject("RichTextBox2.MaxLength"), Integer)
        Me.NoteEditor.Multiline = CType(resources.GetObject("RichTextBox2.Multiline"), Boolean)
        Me.NoteEditor.Name = "RichTextBox2"
        Me.NoteEditor.RightMargin = CType(resources.GetObject("RichTextBox2.RightMargin"), Integer)
        Me.NoteEditor.RightToLeft = CType(resources.GetObject("RichTextBox2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.NoteEditor.ScrollBars = CType(resources.GetObject("RichTextBox2.ScrollBars"), System.Windows.Forms.RichTextBoxScrollBars)
        Me.NoteEditor.Size = CType(resources.GetObject("RichTextBox2.Size"), System.Drawing.Size)
        Me.NoteEditor.TabIndex = CType(resources.GetObject("RichTextBox2.TabIndex"), Integer)
        Me.NoteEditor.Text = resources.GetString("RichTextBox2.Text")
        Me.HintToolTip.SetToolTip(Me.NoteEditor, resources.GetString("RichTextBox2.ToolTip"))
        Me.NoteEditor.Visible = CType(resources.GetObject("RichTextBox2.Visible"), Boolean)
        Me.NoteEditor.WordWrap = CType(resources.GetObject("RichTextBox2.WordWrap"), Boolean)
        Me.NoteEditor.ZoomFactor = CType(resources.GetObject("RichTextBox2.ZoomFactor"), Single)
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
        Me.StatusBarControl.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.CaretPositionPanel})
        Me.StatusBarControl.RightToLeft = CType(resources.GetObject("StatusBar1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StatusBarControl.ShowPanels = True
        Me.StatusBarControl.Size = CType(resources.GetObject("StatusBar1.Size"), System.Drawing.Size)
        Me.StatusBarControl.TabIndex = CType(resources.GetObject("StatusBar1.TabIndex"), Integer)
        Me.StatusBarControl.Text = resources.GetString("StatusBar1.Text")
        Me.HintToolTip.SetToolTip(Me.StatusBarControl, resources.GetString("StatusBar1.ToolTip"))
        Me.StatusBarControl.Visible = CType(resources.GetObject("StatusBar1.Visible"), Boolean)
        '
        'CaretPositionPanel
        '
        Me.CaretPositionPanel.Alignment = CType(resources.GetObject("SystemStatusPanel.Alignment"), System.Windows.Forms.HorizontalAlignment)
        Me.CaretPositionPanel.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.CaretPositionPanel.Icon = CType(resources.GetObject("SystemStatusPanel.Icon"), System.Drawing.Icon)
        Me.CaretPositionPanel.MinWidth = CType(resources.GetObject("SystemStatusPanel.MinWidth"), Integer)
        Me.CaretPositionPanel.Text = resources.GetString("SystemStatusPanel.Text")
        Me.CaretPositionPanel.ToolTipText = resources.GetString("SystemStatusPanel.ToolTipText")
        Me.CaretPositionPanel.Width = CType(resources.GetObject("SystemStatusPanel.Width"), Integer)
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
        Me.BrowserHost.ContextMenu = Me.EditContextMenu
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
        'EditorTextBox
        '
        Me.EditorTextBox.AccessibleDescription = CType(resources.GetObject("txtFieldLine.AccessibleDescription"), String)
        Me.EditorTextBox.AccessibleName = CType(resources.GetObject("txtFieldLine.AccessibleName"), String)
        Me.EditorTextBox.Anchor = CType(resources.GetObject("txtFieldLine.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.EditorTextBox.AutoSize = CType(resources.GetObject("txtFieldLine.AutoSize"), Boolean)
        Me.EditorTextBox.BackgroundImage = CType(resources.GetObject("txtFieldLine.BackgroundImage"), System.Drawing.Image)
        Me.EditorTextBox.Dock = CType(resources.GetObject("txtFieldLine.Dock"), System.Windows.Forms.DockStyle)
        Me.EditorTextBox.Enabled = CType(resources.GetObject("txtFieldLine.Enabled"), Boolean)
        Me.EditorTextBox.Font = CType(resources.GetObject("txtFieldLine.Font"), System.Drawing.Font)
        Me.EditorTextBox.ImeMode = CType(resources.GetObject("txtFieldLine.ImeMode"), System.Windows.Forms.ImeMode)
        Me.EditorTextBox.Location = CType(resources.GetObject("txtFieldLine.Location"), System.Drawing.Point)
        Me.EditorTextBox.MaxLength = CType(resources.GetObject("txtFieldLine.MaxLength"), Integer)
        Me.EditorTextBox.Multiline = CType(resources.GetObject("txtFieldLine.Multiline"), Boolean)
        Me.EditorTextBox.Name = "txtFieldLine"
        Me.EditorTextBox.PasswordChar = CType(resources.GetObject("txtFieldLine.PasswordChar"), Char)
        Me.EditorTextBox.RightToLeft = CType(resources.GetObject("txtFieldLine.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.EditorTextBox.ScrollBars = CType(resources.GetObject("txtFieldLine.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.EditorTextBox.Size = CType(resources.GetObject("txtFieldLine.Size"), System.Drawing.Size)
        Me.EditorTextBox.TabIndex = CType(resources.GetObject("txtFieldLine.TabIndex"), Integer)
        Me.EditorTextBox.Text = resources.GetString("txtFieldLine.Text")
        Me.EditorTextBox.TextAlign = CType(resources.GetObject("txtFieldLine.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.HintToolTip.SetToolTip(Me.EditorTextBox, resources.GetString("txtFieldLine.ToolTip"))
        Me.EditorTextBox.Visible = CType(resources.GetObject("txtFieldLine.Visible"), Boolean)
        Me.EditorTextBox.WordWrap = CType(resources.GetObject("txtFieldLine.WordWrap"), Boolean)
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
        'LanguageComboBox
        '
        Me.LanguageComboBox.AccessibleDescription = CType(resources.GetObject("cboSearchTool.AccessibleDescription"), String)
        Me.LanguageComboBox.AccessibleName = CType(resources.GetObject("cboSearchTool.AccessibleName"), String)
        Me.LanguageComboBox.Anchor = CType(resources.GetObject("cboSearchTool.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.LanguageComboBox.BackgroundImage = CType(resources.GetObject("cboSearchTool.BackgroundImage"), System.Drawing.Image)
        Me.LanguageComboBox.Dock = CType(resources.GetObject("cboSearchTool.Dock"), System.Windows.Forms.DockStyle)
        Me.LanguageComboBox.Enabled = CType(resources.GetObject("cboSearchTool.Enabled"), Boolean)
        Me.LanguageComboBox.Font = CType(resources.GetObject("cboSearchTool.Font"), System.Drawing.Font)
        Me.LanguageComboBox.ImeMode = CType(resources.GetObject("cboSearchTool.ImeMode"), System.Windows.Forms.ImeMode)
        Me.LanguageComboBox.IntegralHeight = CType(resources.GetObject("cboSearchTool.IntegralHeight"), Boolean)
        Me.LanguageComboBox.ItemHeight = CType(resources.GetObject("cboSearchTool.ItemHeight"), Integer)
        Me.LanguageComboBox.Location = CType(resources.GetObject("cboSearchTool.Location"), System.Drawing.Point)
        Me.LanguageComboBox.MaxDropDownItems = CType(resources.GetObject("cboSearchTool.MaxDropDownItems"), Integer)
        Me.LanguageComboBox.MaxLength = CType(resources.GetObject("cboSearchTool.MaxLength"), Integer)
        Me.LanguageComboBox.Name = "cboSearchTool"
        Me.LanguageComboBox.RightToLeft = CType(resources.GetObject("cboSearchTool.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.LanguageComboBox.Size = CType(resources.GetObject("cboSearchTool.Size"), System.Drawing.Size)
        Me.LanguageComboBox.TabIndex = CType(resources.GetObject("cboSearchTool.TabIndex"), Integer)
        Me.LanguageComboBox.Text = resources.GetString("cboSearchTool.Text")
        Me.HintToolTip.SetToolTip(Me.LanguageComboBox, resources.GetString("cboSearchTool.ToolTip"))
        Me.LanguageComboBox.Visible = CType(resources.GetObject("cboSearchTool.Visible"), Boolean)
        '
        'PopupContextMenu
        '
        Me.PopupContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ClickMenuItem30, Me.ClickMenuItem31, Me.ClickMenuItem32, Me.PlainMenuItem16, Me.ClickMenuItem35, Me.ClickMenuItem39, Me.ClickMenuItem36, Me.PlainMenuItem12, Me.PlainMenuItem13})
        Me.PopupContextMenu.RightToLeft = CType(resources.GetObject("ctmNodeDrag.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'ClickMenuItem30
        '
        Me.ClickMenuItem30.Enabled = CType(resources.GetObject("ctmNDCopyHere.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem30, -1)
        Me.ClickMenuItem30.Index = 0
        Me.ClickMenuItem30.OwnerDraw = True
        Me.ClickMenuItem30.Shortcut = CType(resources.GetObject("ctmNDCopyHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem30.ShowShortcut = CType(resources.GetObject("ctmNDCopyHere.ShowShortcut"), Boolean)
        Me.ClickMenuItem30.Text = resources.GetString("ctmNDCopyHere.Text")
        Me.ClickMenuItem30.Visible = CType(resources.GetObject("ctmNDCopyHere.Visible"), Boolean)
        '
        'ClickMenuItem31
        '
        Me.ClickMenuItem31.Enabled = CType(resources.GetObject("ctmNDMoveHere.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem31, -1)
        Me.ClickMenuItem31.Index = 1
        Me.ClickMenuItem31.OwnerDraw = True
        Me.ClickMenuItem31.Shortcut = CType(resources.GetObject("ctmNDMoveHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem31.ShowShortcut = CType(resources.GetObject("ctmNDMoveHere.ShowShortcut"), Boolean)
        Me.ClickMenuItem31.Text = resources.GetString("ctmNDMoveHere.Text")
        Me.ClickMenuItem31.Visible = CType(resources.GetObject("ctmNDMoveHere.Visible"), Boolean)
        '
        'ClickMenuItem32
        '
        Me.ClickMenuItem32.Enabled = CType(resources.GetObject("ctmNDLinkHere.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem32, -1)
        Me.ClickMenuItem32.Index = 2
        Me.ClickMenuItem32.OwnerDraw = True
        Me.ClickMenuItem32.Shortcut = CType(resources.GetObject("ctmNDLinkHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem32.ShowShortcut = CType(resources.GetObject("ctmNDLinkHere.ShowShortcut"), Boolean)
        Me.ClickMenuItem32.Text = resources.GetString("ctmNDLinkHere.Text")
        Me.ClickMenuItem32.Visible = CType(resources.GetObject("ctmNDLinkHere.Visible"), Boolean)
        '
        'PlainMenuItem16
        '
        Me.PlainMenuItem16.Enabled = CType(resources.GetObject("MenuItem11.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem16, -1)
        Me.PlainMenuItem16.Index = 3
        Me.PlainMenuItem16.OwnerDraw = True
        Me.PlainMenuItem16.Shortcut = CType(resources.GetObject("MenuItem11.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem16.ShowShortcut = CType(resources.GetObject("MenuItem11.ShowShortcut"), Boolean)
        Me.PlainMenuItem16.Text = resources.GetString("MenuItem11.Text")
        Me.PlainMenuItem16.Visible = CType(resources.GetObject("MenuItem11.Visible"), Boolean)
        '
        'ClickMenuItem35
        '
        Me.ClickMenuItem35.Enabled = CType(resources.GetObject("ctmNDCopyBranchHere.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem35, -1)
        Me.ClickMenuItem35.Index = 4
        Me.ClickMenuItem35.OwnerDraw = True
        Me.ClickMenuItem35.Shortcut = CType(resources.GetObject("ctmNDCopyBranchHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem35.ShowShortcut = CType(resources.GetObject("ctmNDCopyBranchHere.ShowShortcut"), Boolean)
        Me.ClickMenuItem35.Text = resources.GetString("ctmNDCopyBranchHere.Text")
        Me.ClickMenuItem35.Visible = CType(resources.GetObject("ctmNDCopyBranchHere.Visible"), Boolean)
        '
        'ClickMenuItem39
        '
        Me.ClickMenuItem39.Enabled = CType(resources.GetObject("ctmNDMoveBranchHere.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem39, -1)
        Me.ClickMenuItem39.Index = 5
        Me.ClickMenuItem39.OwnerDraw = True
        Me.ClickMenuItem39.Shortcut = CType(resources.GetObject("ctmNDMoveBranchHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem39.ShowShortcut = CType(resources.GetObject("ctmNDMoveBranchHere.ShowShortcut"), Boolean)
        Me.ClickMenuItem39.Text = resources.GetString("ctmNDMoveBranchHere.Text")
        Me.ClickMenuItem39.Visible = CType(resources.GetObject("ctmNDMoveBranchHere.Visible"), Boolean)
        '
        'ClickMenuItem36
        '
        Me.ClickMenuItem36.Enabled = CType(resources.GetObject("ctmNDLinkBranchHere.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ClickMenuItem36, -1)
        Me.ClickMenuItem36.Index = 6
        Me.ClickMenuItem36.OwnerDraw = True
        Me.ClickMenuItem36.Shortcut = CType(resources.GetObject("ctmNDLinkBranchHere.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ClickMenuItem36.ShowShortcut = CType(resources.GetObject("ctmNDLinkBranchHere.ShowShortcut"), Boolean)
        Me.ClickMenuItem36.Text = resources.GetString("ctmNDLinkBranchHere.Text")
        Me.ClickMenuItem36.Visible = CType(resources.GetObject("ctmNDLinkBranchHere.Visible"), Boolean)
        '
        'PlainMenuItem12
        '
        Me.PlainMenuItem12.Enabled = CType(resources.GetObject("MenuItem7.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem12, -1)
        Me.PlainMenuItem12.Index = 7
        Me.PlainMenuItem12.OwnerDraw = True
        Me.PlainMenuItem12.Shortcut = CType(resources.GetObject("MenuItem7.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem12.ShowShortcut = CType(resources.GetObject("MenuItem7.ShowShortcut"), Boolean)
        Me.PlainMenuItem12.Text = resources.GetString("MenuItem7.Text")
        Me.PlainMenuItem12.Visible = CType(resources.GetObject("MenuItem7.Visible"), Boolean)
        '
        'PlainMenuItem13
        '
        Me.PlainMenuItem13.Enabled = CType(resources.GetObject("ctmNDCancel.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.PlainMenuItem13, -1)
        Me.PlainMenuItem13.Index = 8
        Me.PlainMenuItem13.OwnerDraw = True
        Me.PlainMenuItem13.Shortcut = CType(resources.GetObject("ctmNDCancel.Shortcut"), System.Windows.Forms.Shortcut)
        Me.PlainMenuItem13.ShowShortcut = CType(resources.GetObject("ctmNDCancel.ShowShortcut"), Boolean)
        Me.PlainMenuItem13.Text = resources.GetString("ctmNDCancel.Text")
        Me.PlainMenuItem13.Visible = CType(resources.GetObject("ctmNDCancel.Visible"), Boolean)
        '
        'FileOpenDialog
        '
        Me.FileOpenDialog.Filter = resources.GetString("OpenFileDialog1.Filter")
        Me.FileOpenDialog.Title = resources.GetString("OpenFileDialog1.Title")
        '
        'BoldToolButton
        '
        Me.BoldToolButton.Enabled = CType(resources.GetObject("btnNewBranch.Enabled"), Boolean)
        Me.BoldToolButton.ImageIndex = CType(resources.GetObject("btnNewBranch.ImageIndex"), Integer)
        Me.BoldToolButton.Text = resources.GetString("btnNewBranch.Text")
        Me.BoldToolButton.ToolTipText = resources.GetString("btnNewBranch.ToolTipText")
        Me.BoldToolButton.Visible = CType(resources.GetObject("btnNewBranch.Visible"), Boolean)
        '
        'ItalicToolButton
        '
        Me.ItalicToolButton.Enabled = CType(resources.GetObject("btnRedo.Enabled"), Boolean)
        Me.ItalicToolButton.ImageIndex = CType(resources.GetObject("btnRedo.ImageIndex"), Integer)
        Me.ItalicToolButton.Text = resources.GetString("btnRedo.Text")
        Me.ItalicToolButton.ToolTipText = resources.GetString("btnRedo.ToolTipText")
        Me.ItalicToolButton.Visible = CType(resources.GetObject("btnRedo.Visible"), Boolean)
        '
        'EditContextMenu
        '
        Me.EditContextMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.TimeDateMenuItem, Me.ZoomMenuItem})
        Me.EditContextMenu.RightToLeft = CType(resources.GetObject("ContextMenuHTML.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'TimeDateMenuItem
        '
        Me.TimeDateMenuItem.Enabled = CType(resources.GetObject("ContextMenuHTMLView.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.TimeDateMenuItem, -1)
        Me.TimeDateMenuItem.Index = 0
        Me.TimeDateMenuItem.OwnerDraw = True
        Me.TimeDateMenuItem.Shortcut = CType(resources.GetObject("ContextMenuHTMLView.Shortcut"), System.Windows.Forms.Shortcut)
        Me.TimeDateMenuItem.ShowShortcut = CType(resources.GetObject("ContextMenuHTMLView.ShowShortcut"), Boolean)
        Me.TimeDateMenuItem.Text = resources.GetString("ContextMenuHTMLView.Text")
        Me.TimeDateMenuItem.Visible = CType(resources.GetObject("ContextMenuHTMLView.Visible"), Boolean)
        '
        'ZoomMenuItem
        '
        Me.ZoomMenuItem.Enabled = CType(resources.GetObject("ContextMenuHTMLPrint.Enabled"), Boolean)
        Me.ToolbarMenu.SetImageIndex(Me.ZoomMenuItem, -1)
        Me.ZoomMenuItem.Index = 1
        Me.ZoomMenuItem.OwnerDraw = True
        Me.ZoomMenuItem.Shortcut = CType(resources.GetObject("ContextMenuHTMLPrint.Shortcut"), System.Windows.Forms.Shortcut)
        Me.ZoomMenuItem.ShowShortcut = CType(resources.GetObject("ContextMenuHTMLPrint.ShowShortcut"), Boolean)
        Me.ZoomMenuItem.Text = resources.GetString("ContextMenuHTMLPrint.Text")
        Me.ZoomMenuItem.Visible = CType(resources.GetObject("ContextMenuHTMLPrint.Visible"), Boolean)
        '
        'TrayContextMenu
        '
        Me.TrayContextMenu.RightToLeft = CType(resources.GetObject("ctmHighlight.RightToLeft"), System.Windows.Forms.RightToLeft)
        '
        'ToolbarMenu
        '
        Me.ToolbarMenu.ColorsControl = System.Drawing.SystemColors.Control
        Me.ToolbarMenu.ColorsHighlight = System.Drawing.SystemColors.Highlight
        Me.ToolbarMenu.ColorsWindow = System.Drawing.SystemColors.Window
        Me.ToolbarMenu.ImageListMarks = Nothing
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
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.LanguageComboBox, Me.FontSizeComboBox, Me.FontFamilyComboBox, Me.PaneSplitter, Me.BrowserHost, Me.TreeView1, Me.EditorTextBox, Me.NoteEditor, Me.StatusBarControl, Me.Editor, Me.ToolCoolbar})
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
        CType(Me.CaretPositionPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
