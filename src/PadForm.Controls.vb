' Declares the controls of a Windows Forms window: a main menu bar and many menu items, two
' context menus, a tree view, a splitter, a tooltip, a print dialog and an ExRichTextBox from the
' WinOnly namespace. Every field is Friend WithEvents, so any method in PadForm that names one of
' these fields in a Handles clause is hooked to that control's events automatically. Assigning a
' new object to a field moves those handlers from the old object to the new one. Each field stays
' Nothing until code assigns it, so nothing may use a control before that assignment runs.
Partial Friend Class PadForm
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order in which these fields are declared has no effect on the order items appear in a
    ''' menu, which follows the order they are added to a menu's MenuItems collection.
    ''' </summary>
    Friend WithEvents _menuItemRename As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu appears as the window's menu bar only once it is assigned to the form's Menu
    ''' property.
    ''' </summary>
    Friend WithEvents MenuBar As System.Windows.Forms.MainMenu
    Friend WithEvents _menuFile As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileSelectivePrint As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditCut As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditCopy As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditPaste As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditSeparator As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Methods receive tree events through clauses such as Handles TreeView1.AfterSelect, so
    ''' renaming this field breaks every such clause at compile time.
    ''' </summary>
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents _menuEditSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditRedo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditUndo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditSeparatorTwo As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' PrintDialog.ShowDialog throws unless Document or PrinterSettings is set first.
    ''' </summary>
    Friend WithEvents _printDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents _menuItemDelete As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A Splitter resizes the control docked just before it in the docking order, so its position
    ''' among the form's controls decides which pane it moves.
    ''' </summary>
    Friend WithEvents PaneSplitter As System.Windows.Forms.Splitter
    ''' <summary>
    ''' A ContextMenu shows nothing until it is attached to a control's ContextMenu property or
    ''' opened with Show.
    ''' </summary>
    Friend WithEvents _contextMenuRtf As System.Windows.Forms.ContextMenu
    Friend WithEvents _menuRtfUndo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfCut As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfCopy As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfPaste As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfDelete As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpBuy As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileNewRoot As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpGettingStarted As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpStartup As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpLicense As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpSeparatorThree As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpSupport As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The tooltip shows text only for controls registered on it with SetToolTip.
    ''' </summary>
    Friend WithEvents HintToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _menuHelpCheckForUpdates As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpTipOfDay As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTools As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsOptions As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Unlike the other fields, this control's type comes from the WinOnly namespace, so the events
    ''' available to Handles clauses are whatever ExRichTextBox exposes.
    ''' </summary>
    Friend WithEvents _secondaryEditor As WinOnly.ExRichTextBox
    Friend WithEvents _menuFileNewBranch As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfFont As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFilePrint As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Like the other context menu, this one appears only when attached to a control or shown with
    ''' Show at a given point.
    ''' </summary>
    Friend WithEvents _contextMenuNodeDrag As System.Windows.Forms.ContextMenu
    Friend WithEvents _menuNodeCopyHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeMoveHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeLinkHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeCancel As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemProperties As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuCopyBranchHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuLinkBranchHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemDeleteBranches As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFilePageSetup As System.Windows.Forms.MenuItem
    Friend WithEvents _menuMoveBranchHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsExpandAll As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsCollapseAll As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditFindReplace As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditSeparatorThree As System.Windows.Forms.MenuItem
    Friend WithEvents _menuBookmarks As System.Windows.Forms.MenuItem
    Friend WithEvents _menuBookmarksAdd As System.Windows.Forms.MenuItem
End Class
