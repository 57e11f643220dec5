' Builds a Windows Forms window whose constructor runs the base form setup and then
' InitializeComponent, and whose Dispose override releases the components container. It also holds
' menu-item fields, resource managers and the form's initial state flags, which start out
' read-only with no pending changes.
Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The WithEvents menu fields stay Nothing until they are assigned, and any Handles-bound
    ''' handlers attach only at that point.
    ''' </summary>
    Friend Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private WithEvents TemplateViewSource As System.Windows.Forms.MenuItem
    Friend WithEvents ViewAlwaysOnTop As System.Windows.Forms.MenuItem
    Friend WithEvents _menuViewSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents InsertDateTime As System.Windows.Forms.MenuItem
    Friend WithEvents InsertSymbol As System.Windows.Forms.MenuItem
    Friend WithEvents _menuInsertSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents InsertBullets As System.Windows.Forms.MenuItem
    Friend WithEvents InsertGraphics As System.Windows.Forms.MenuItem
    Friend WithEvents InsertLinkToFile As System.Windows.Forms.MenuItem
    Friend WithEvents InsertHyperlink As System.Windows.Forms.MenuItem
    Friend WithEvents _menuFormatSeparator As System.Windows.Forms.MenuItem
    Friend WithEvents InsertQuickLink As System.Windows.Forms.MenuItem
    Friend WithEvents FormatFont As System.Windows.Forms.MenuItem
    Friend WithEvents FormatChangeCase As System.Windows.Forms.MenuItem
    Friend WithEvents FormatBackground As System.Windows.Forms.MenuItem
    Friend WithEvents FormatChangeCaseUpper As System.Windows.Forms.MenuItem
    Friend WithEvents FormatChangeCaseLower As System.Windows.Forms.MenuItem
    Friend WithEvents FormatChangeCaseProper As System.Windows.Forms.MenuItem
    Friend WithEvents _menuInsertSeparatorTwo As System.Windows.Forms.MenuItem
    Friend WithEvents FormatChangeCaseToggle As System.Windows.Forms.MenuItem
    Friend WithEvents FileExportTxt As System.Windows.Forms.MenuItem
    Friend WithEvents FileImportTxt As System.Windows.Forms.MenuItem
    Friend WithEvents FileExportTempDataXml As System.Windows.Forms.MenuItem
    Friend WithEvents FileExportTempRtfData As System.Windows.Forms.MenuItem

    'Required by the Windows Form Designer

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose call, not during
        ' finalization.
        If disposing Then
            ' components can be Nothing when no container was created, so it is checked before
            ' use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed on both paths.
        MyBase.Dispose(disposing)
    End Sub

#End Region

    ''' <summary>
    ''' VB runs field initializers after MyBase.New but before InitializeComponent, so these
    ''' resource lookups exist before any control is built.
    ''' </summary>
    Private LangText As New System.Resources.ResourceManager("Ideaspad.Ideaspad", System.Reflection.Assembly.GetExecutingAssembly())
    ''' <summary>
    ''' If Assembly.Load cannot find AppBasic, it throws, and the exception surfaces from New.
    ''' </summary>
    Dim StandTextResources As New System.Resources.ResourceManager("AppBasic.AppBasic", System.Reflection.Assembly.Load("AppBasic"))
    Dim _iconResource As New IPIconsPack.Resource

    Dim _pendingFieldData As String = ""
    ''' <summary>
    ''' The form starts read-only.
    ''' </summary>
    Dim _isReadOnly As Boolean = True
    Dim _isModified2 As Boolean = False
    Dim _showStartupPage As Boolean = True
    Dim _suppressRefresh As Boolean = False
    Dim _selectedTopicCode As String = ""
    Dim _lockingFlag As String = ""
    Dim _isDirty As Boolean = False
    Dim _isHidingEditor As Boolean = False
    Dim _isHidingBrowser As Boolean = False
    ''' <summary>
    ''' Declared Friend, so other code in the assembly can read or change the layout.
    ''' </summary>
    Friend _viewMode As PadLayout = PadLayout.Normal
    Dim _draggedRtf As String = ""
    Dim _isApplyingFontStyle As Boolean = False
    Dim _isDoubleClick As Boolean = False
    ''' <summary>
    ''' Starts at (0,0) until a mouse location is stored.
    ''' </summary>
    Dim _lastMouseLocation As New Point
End Class
