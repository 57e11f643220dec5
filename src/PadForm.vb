Imports System.ComponentModel
Imports AppBasic
Imports WinOnly
Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Windows Forms designer owns the declarations in this region and may rewrite them when
    ''' the form is edited in it, so rename or retype a control through the designer rather than by
    ''' hand.
    ''' </summary>
    Friend WithEvents _menuItemRename As System.Windows.Forms.MenuItem
    Friend WithEvents _mainMenu As System.Windows.Forms.MainMenu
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
    Friend WithEvents _menuEditSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditRedo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditUndo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _printDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents _menuItemDelete As System.Windows.Forms.MenuItem
    Friend WithEvents _splitter As System.Windows.Forms.Splitter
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
    Friend WithEvents _menuItemSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuSeparatorSix As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpSupport As System.Windows.Forms.MenuItem
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
    Friend WithEvents _menuHelpCheckForUpdates As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpTipOfDay As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTools As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsOptions As System.Windows.Forms.MenuItem
    Friend WithEvents _secondaryEditor As WinOnly.ExRichTextBox
    Friend WithEvents _menuFileNewBranch As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfFont As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFilePrint As System.Windows.Forms.MenuItem
    Friend WithEvents _contextMenuNodeDrag As System.Windows.Forms.ContextMenu
    Friend WithEvents _menuNodeCopyHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeMoveHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeLinkHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeCancel As System.Windows.Forms.MenuItem
    Friend WithEvents _menuNodeSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemProperties As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuCopyBranchHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuLinkBranchHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemDeleteBranches As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFilePageSetup As System.Windows.Forms.MenuItem
    Friend WithEvents _menuMoveBranchHere As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsExpandAll As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsCollapseAll As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditFindReplace As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditSeparatorThree As System.Windows.Forms.MenuItem
    Friend WithEvents _menuBookmarks As System.Windows.Forms.MenuItem
    Friend WithEvents _menuBookmarksAdd As System.Windows.Forms.MenuItem
    Friend WithEvents _menuBookmarksRemove As System.Windows.Forms.MenuItem
    Friend WithEvents _menuBookmarksSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileImportRtf As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileSeparatorThree As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemAddBookmark As System.Windows.Forms.MenuItem
    Friend WithEvents _menuBookmarksSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfImportRtf As System.Windows.Forms.MenuItem
    Friend WithEvents _statusBar As AppBasic.ProgressStatusBar
    Friend WithEvents _progressPanel As AppBasic.ProgressPanel
    Friend WithEvents _systemStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents _rightMostStatusPanel As System.Windows.Forms.StatusBarPanel
    Friend WithEvents _toolBarNewBranch As System.Windows.Forms.ToolBarButton
    Friend WithEvents _toolBarRedo As System.Windows.Forms.ToolBarButton
    Friend WithEvents _menuEditFindTopic As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsSpelling As System.Windows.Forms.MenuItem
    Friend WithEvents _menuToolsSeparatorThree As System.Windows.Forms.MenuItem
    Friend WithEvents _webBrowser As WinOnly.WebOCHostCtrl
    Friend WithEvents _menuTemplates As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTemplatesSelect As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTemplatesSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTemplateToRtf As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditFindTemplateTopic As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileImport As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileExport As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileImportWizard As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileExportTempData As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileExportWizard As System.Windows.Forms.MenuItem
    Friend WithEvents _contextMenuHtml As System.Windows.Forms.ContextMenu
    Friend WithEvents _menuHtmlView As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHtmlPrint As System.Windows.Forms.MenuItem
    Friend WithEvents _fieldLineTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _menuTemplatesOrganise As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemTemplate As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemSetAsStartup As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpTopics As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFileExportRtf As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTemplatesRapidEntry As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpSubscribe As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpEnterCode As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTemplateTextSize As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTemplateTextSizeLarger As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTemplateTextSizeSmaller As System.Windows.Forms.MenuItem
    Friend WithEvents _colorDialog As System.Windows.Forms.ColorDialog
    Friend WithEvents _menuRtfInsertGraphics As System.Windows.Forms.MenuItem
    Friend WithEvents _menuRtfBullets As System.Windows.Forms.MenuItem
    Friend WithEvents _menuHelpInstallPack As System.Windows.Forms.MenuItem
    Friend WithEvents _menuEditDelete As System.Windows.Forms.MenuItem
    Friend WithEvents _timer As System.Windows.Forms.Timer
    Friend WithEvents _menuItemMoveToRoot As System.Windows.Forms.MenuItem
    Friend WithEvents _contextMenuHighlight As System.Windows.Forms.ContextMenu
    Friend WithEvents _menuItemMoveBranchDown As System.Windows.Forms.MenuItem
    Friend WithEvents _menuItemMoveBranchUp As System.Windows.Forms.MenuItem
    Friend WithEvents _menuSeparatorTwentyTwo As System.Windows.Forms.MenuItem
    Friend WithEvents MoveBranchTopItem As System.Windows.Forms.MenuItem
    Friend WithEvents MoveBranchBottomItem As System.Windows.Forms.MenuItem
    Friend WithEvents _enhancedMenu As WinOnly.EnhancedMenu
    Friend WithEvents _coolbar As AppBasic.Coolbar
    Friend WithEvents _fontNameComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _menuView As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewToolbars As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewToolbar1 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewToolbar2 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewToolbar3 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewToolbar4 As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewToolbarReset As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _searchComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents _menuInsert As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFormat As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFormatSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewWordWrap As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewAlwaysOnTop As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents _insertDateTimeMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _insertSymbolMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _insertSeparatorMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _insertBulletsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _insertGraphicsMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _insertLinkToFileMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _insertHyperlinkMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _insertDividerMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _insertQuickLinkMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _formatFontMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _formatChangeCaseMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _formatBackgroundMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _formatChangeCaseUpperMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _formatChangeCaseLowerMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _formatChangeCaseProperMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _formatDividerMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _formatChangeCaseToggleMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _fileExportTxtMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _fileImportTxtMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _fileExportTempDataXmlMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _fileExportTempRtfDataMenu As System.Windows.Forms.MenuItem
    Friend WithEvents _menuTemplateViewSource As System.Windows.Forms.MenuItem
    Friend WithEvents _richTextPrintDocument As WinOnly.RichTextPrintDocument
    Friend WithEvents _treeView As System.Windows.Forms.TreeView

#End Region  'Windows Form Designer generated code ====================================
#Region "Control Variables"

    ''' <summary>
    ''' All Boolean fields start False. Fields whose names differ only by a trailing 2 are separate,
    ''' so setting one leaves the other unchanged.
    ''' </summary>
    Private _documentWordWrap As Boolean
    Private _isLoaded As Boolean
    Private _currentFilePath2 As String
    Private _isModified As Boolean
    Private _newTopicCode As String
    Private _parentTopicCode As String
    ''' <summary>
    ''' Declared without bounds, the array is Nothing until a ReDim or assignment. UBound or a For
    ''' Each over it before then throws.
    ''' </summary>
    Private _topicRecords() As Base.StringWrapper
    Private TopicSuffix As String
    ''' <summary>
    ''' Both stay Nothing until assigned. A node kept here can outlive its removal from the tree,
    ''' after which its TreeView property returns Nothing.
    ''' </summary>
    Private DraggedNode As System.Windows.Forms.TreeNode
    Private DropTargetNode As System.Windows.Forms.TreeNode
    Private _searchPhrase As String
    Private _bookmarkName As String
    Private _lastBookmarkItem As System.Windows.Forms.MenuItem
    Private _clickedMenuItem As System.Windows.Forms.MenuItem
    Private _activeTopic As String
    ''' <summary>
    ''' A Color field defaults to Color.Empty, which differs from every named color including black.
    ''' Test IsEmpty to tell whether a color has been set.
    ''' </summary>
    Private _highlightColor As System.Drawing.Color
    Private _baseHost As String
    Private _alwaysOnTop As Boolean
    Private _isLoaded2 As Boolean
    ''' <summary>
    ''' These start at 0, which is also a valid selection start at the beginning of the text, so a
    ''' zero does not by itself mean nothing was saved.
    ''' </summary>
    Private _savedSelectionStart As Integer
    Private _savedSelectionLength As Integer
    ''' <summary>
    ''' Both start at 0 like the saved selection above. A length of 0 is a real empty selection, not
    ''' a marker for no drag.
    ''' </summary>
    Private _dragSourceStart As Integer
    Private _dragSourceLength As Integer
    Private _dragStartPosition As Integer
    Private _clockPanel As System.Windows.Forms.StatusBarPanel
    Private _isHighlighted As Boolean
    Private _searchBox As AppBasic.SearchWithHistory

#End Region

#Region "Properties"
    ''' <summary>
    ''' With WithEvents, methods in any part of this partial class can attach with Handles.
    ''' Assigning another object to the field moves those handlers to it, and setting it to Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents FileOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Editor As WinOnly.ExRichTextBox
    Friend WithEvents FontChooser As System.Windows.Forms.FontDialog
    Friend WithEvents AddGroupContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents AddItemMenu As System.Windows.Forms.MenuItem
#End Region

End Class
