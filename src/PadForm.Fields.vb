' Holds the state that PadForm's partial parts share: load, modification and word-wrap flags,
' topic codes, drag-and-drop nodes and text ranges, a saved selection, menu items last used, and
' the form's editor, dialogs and context menu.
Imports System.ComponentModel
Imports AppBasic
Imports WinOnly
Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region  'Windows Form Designer generated code ====================================
#Region "Control Variables"

    ''' <summary>
    ''' All Boolean fields start False.
    ''' </summary>
    Private _documentWordWrap As Boolean
    Private _isLoaded As Boolean
    Private _addedQuickLaunch As String
    Private _isModified As Boolean
    Private _newTopicCode As String
    Private _parentTopicCode As String
    Private _topicRecords() As Base.StringWrapper
    Private TopicSuffix As String
    Private DraggedNode As System.Windows.Forms.TreeNode
    Private DropTargetNode As System.Windows.Forms.TreeNode
    Private _startupTopicCode As String
    Private _lastFieldData As String
    Private _lastBookmarkItem As System.Windows.Forms.MenuItem
    Private _clickedMenuItem As System.Windows.Forms.MenuItem
    Private _cfuCode As String
    ''' <summary>
    ''' Until it is assigned, this holds the default Color value, which is Color.Empty.
    ''' </summary>
    Private _highlightColor As System.Drawing.Color
    Private _baseHost As String
    Private _alwaysOnTop As Boolean
    Private _isLoadHandled As Boolean
    ''' <summary>
    ''' Integer fields start at 0 and String fields at Nothing, so code that reads them before they
    ''' are assigned sees those values.
    ''' </summary>
    Private _savedSelectionStart As Integer
    Private _savedSelectionLength As Integer
    Private _dragSourceStart As Integer
    Private _dragSourceLength As Integer
    Private _dragStartPosition As Integer
    Private _clickedStatusPanel As System.Windows.Forms.StatusBarPanel
    Private _panelClickHandled As Boolean
    Private _searchBox As AppBasic.SearchWithHistory

#End Region

#Region "Properties"
    ''' <summary>
    ''' WithEvents lets the other partial parts handle these controls' events with Handles clauses,
    ''' and assigning a new object to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents FileOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Editor As WinOnly.ExRichTextBox
    Friend WithEvents FontChooser As System.Windows.Forms.FontDialog
    Friend WithEvents AddGroupContextMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents AddItemMenu As System.Windows.Forms.MenuItem
#End Region

End Class
