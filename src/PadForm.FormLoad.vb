' Runs the form's one-time startup and handles tree selection and branch commands. OnFormLoad sets
' up the icon, editor drag handlers, toolbars, image lists and a one-second timer, and reads saved
' settings from the application XML config. It then probes the database for columns through a
' chain of test queries and adds any that are missing, before filling the tree and showing the
' startup page or topic. The tree selection and mouse handlers share _viewMode, _suppressRefresh
' and _selectedTopicCode to decide when a topic is loaded into the editor. AddBranch and the
' rename handler change the Topics data and then update the tree to match.
Imports ProbHand

Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

#Region " Vars "
#End Region

#Region " Replacement VB-COM2 statements "
    ''' <summary>
    ''' Handles Load. The four flags record which probed columns are missing, and they drive the
    ''' upgrade blocks further down.
    ''' </summary>
    Private Sub OnFormLoad(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lbooImgIdxNotFound As Boolean = False
        Dim lbooTemplateIDNotFound As Boolean = False
        Dim lbooByteLenNotFound As Boolean = False
        Dim lbooOptionsNotFound As Boolean = False

        ' _isLoadHandled is set before any work is done, so a second Load, even a re-entrant one,
        ' exits at once and nothing below runs twice.
        If _isLoadHandled = True Then Exit Sub
        _isLoadHandled = True

        Me.Icon = HelpLinks.GetIconFromFilename(Me, "mcl32.ico")
        Editor.HideSelection = False
        ' These handlers are attached with AddHandler rather than Handles, so they depend on the
        ' guard above to be added only once.
        AddHandler Editor.DragEnter, AddressOf OnEditorDragEnter
        AddHandler Editor.DragDrop, AddressOf OnEditorDragDrop

        'initialise the colour themes
        SetBackcolors()

        ' An interval of 1000 ms makes the timer tick once a second, starting now, before the
        ' config is read.
        _timer.Interval = 1000
        _timer.Enabled = True

        Me.Text = AppCaption.GetCaption(GetShortName(Base.gstrDataFileName))
        InitStatusBar()
        ToolCoolbar.AddBandEvents(3)
        ToolCoolbar.MaxVerticalBands = 3
        BuildToolbars()
        ReservedHook()

        'Resources
        Dim objTools As New IPIconsPack.Resource
        With TreeView1
            .ImageList = objTools.ilTreeIcons
        End With
        _enhancedMenu.ImageList = objTools.ilMenuIcons256
        _enhancedMenu.ImageListMarks = objTools.ilTreeIcons

        'Load the config
        Dim lobjConfig As AppBasic.InitalXMLConfig
        ' One config object is shared by ApplyFonts, the toolbar loader, every GetValue below and
        ' the search box, so it must exist before any of them runs.
        lobjConfig = New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.AppConfig, "", "")
        ApplyFonts(lobjConfig)
        With lobjConfig

            ToolCoolbar.LoadToolbarPositions(lobjConfig, IPIconsPack.ResFuncs.GetToolbarIndentity())
            ' Bands(0) to Bands(3) are read here, so the coolbar must hold at least four bands
            ' after positions load, or the indexing throws.
            _menuViewToolbar1.Checked = ToolCoolbar.Bands(0).Visible
            _menuViewToolbar2.Checked = ToolCoolbar.Bands(1).Visible
            _menuViewToolbar3.Checked = ToolCoolbar.Bands(2).Visible
            _menuViewToolbar4.Checked = ToolCoolbar.Bands(3).Visible

            ' Each GetValue takes a key and the default used when the key is absent: Tree Sort
            ' Order falls back to ALPHA and Move Branch IncrDecr to 10.
            Base.gstrSortOrder = .GetValue("Tree Sort Order", "ALPHA")
            ' CBool accepts TRUE or FALSE in any case; stored text that is not a boolean throws
            ' and stops the load.
            _showStartupPage = CBool(.GetValue("Show Startup Page", "TRUE"))
            Base.gintMoveBranchIncr = CInt(.GetValue("Move Branch IncrDecr", "10"))
            ' The startup topic code is read only when the startup page is off; with the page on,
            ' the browser is shown and _startupTopicCode is left as it was.
            If _showStartupPage = False Then
                _startupTopicCode = .GetValue("Startup Topic", "")
            Else
                ShowBrowser()
            End If
            Dim lngTreeWidth As Long
            ' Tree width defaults to 112 pixels; CLng throws if the stored text is not numeric.
            lngTreeWidth = CLng(.GetValue("Tree Width", "112"))
            Me.TreeView1.Width = lngTreeWidth

            ' An empty stored colour means yellow. Otherwise the text is an ARGB integer as
            ' produced by Color.ToArgb; for example, yellow is 0xFFFFFF00, stored as -256.
            If .GetValue("RTF Highlight Colour", "") = "" Then
                Me._highlightColor = System.Drawing.Color.Yellow
            Else
                Me._highlightColor = System.Drawing.Color.FromArgb(CInt(.GetValue("RTF Highlight Colour", System.Drawing.Color.Yellow.ToArgb.ToString)))
            End If

            UpdateHighlightButton()

            ' Kept as uppercase text instead of going through CBool, so a missing key gives the
            ' string FALSE.
            _addedQuickLaunch = .GetValue("Added Quick Launch", "FALSE").ToString.ToUpper
            _documentWordWrap = CBool(.GetValue("Document Word Wrap", "FALSE"))

            ' Any failure reading or applying the browser font size is ignored and the browser
            ' keeps its size; 0 is the default when the key is absent.
            Try
                BrowserHost.SetFontSize(CInt(.GetValue("Browser Font Size", 0)))
            Catch
            End Try
            _cfuCode = .GetValue("CFU Code", "10")
            ' A default dictionary is set only when the DictionaryFile entry is missing or empty.
            If .GetValue("DictionaryFile", "") = "" Then  '5/Jan/04
                SetDefaultDictionary()
            End If

            _alwaysOnTop = CBool(.GetValue("AlwaysOnTop", "False"))    '29/Feb/04
            WinOnly.WinOnly.AlwaysOnTop(Me, _alwaysOnTop)

            ' The search box receives the config object before the local reference is cleared
            ' below.
            _searchBox = New AppBasic.SearchWithHistory(_searchComboBox, lobjConfig)
        End With
        lobjConfig = Nothing

        ' Hides the Buy menu unless the caption contains TRIAL in any letter case; a result of 0
        ' is taken as not found.
        If AppBasic.strman.InStrGet(AppCaption.GetCaption("").ToUpper, "TRIAL") = 0 Then
            _menuHelpBuy.Visible = False
        End If

        'Changed 26/May/04
        'Goal:  Check that the database has the fields this version needs
        'and add any that are missing.
        Base.lstrDBID = DataStore.QueryMatchValue("DBID")
        ' The column checks form a chain: each one runs only if the column before it was found.
        ' Once a column is missing, every later one is also flagged missing, so all later upgrade
        ' blocks run in order.
        Dim lcnDBImg As ADODB.Connection
        lcnDBImg = New ADODB.Connection
        lcnDBImg = New ADODB.Connection  '31/Dec/08 - Change so we can switch between db's 
        lcnDBImg.Open(Base.gstrConnectionString)
        Try
            ' Counting ImgIdx raises a COMException when the column is absent. Only the exact
            ' error code tested marks it missing; any other COM error is swallowed and leaves the
            ' flag False.
            lcnDBImg.Execute("select count(ImgIdx) as ctr From Topics ;")
        Catch ex As System.Runtime.InteropServices.COMException
            If ex.ErrorCode = -2147217904 Then
                lbooImgIdxNotFound = True
            End If
        End Try
        lcnDBImg.Close()

        If lbooImgIdxNotFound = False Then
            Dim lcnDB As ADODB.Connection
            lcnDB = New ADODB.Connection
            lcnDB = New ADODB.Connection  '31/Dec/08 - Change so we can switch between db's 
            lcnDB.Open(Base.gstrConnectionString)
            Try
                ' The same probe is repeated for TemplateID on TopicDetail, on a fresh connection
                ' that is closed right after.
                lcnDB.Execute("select count(TemplateID) as ctr From TopicDetail;")
            Catch ex As System.Runtime.InteropServices.COMException
                If ex.ErrorCode = -2147217904 Then
                    lbooTemplateIDNotFound = True
                End If
            End Try
            lcnDB.Close()
        Else
            'REM 8/Jul/10 - We don't need both new fields
            'REM the ImgIdx field is not there so no need to check
            lbooTemplateIDNotFound = True
        End If

        '8/Oct/06
        'Goal:  To check the existence of the Bytelen field
        If lbooTemplateIDNotFound = False Then
            BugFuncs.AddDebugComment("frmPad.Load ByteLen Field Check")
            Dim lcnDB As ADODB.Connection
            lcnDB = New ADODB.Connection
            lcnDB = New ADODB.Connection
            lcnDB.Open(Base.gstrConnectionString)
            Try
                lcnDB.Execute("select count(ByteLen) as ctr From TopicDetail;")
            Catch ex As System.Runtime.InteropServices.COMException
                If ex.ErrorCode = -2147217904 Then
                    lbooByteLenNotFound = True
                End If
            End Try
            lcnDB.Close()
        Else
            lbooByteLenNotFound = True
        End If

        '9/Jun/07
        'Goal:  To check the existence of the Options field
        If lbooByteLenNotFound = False Then
            BugFuncs.AddDebugComment("frmPad.Load Options Field Check")
            Dim lcnDB As ADODB.Connection
            lcnDB = New ADODB.Connection
            lcnDB = New ADODB.Connection  '31/Dec/08 - Change so we can switch between db's 
            lcnDB.Open(Base.gstrConnectionString)
            Try
                lcnDB.Execute("select count(Options) as ctr From TopicDetail;")
            Catch ex As System.Runtime.InteropServices.COMException
                If ex.ErrorCode = -2147217904 Then
                    lbooOptionsNotFound = True
                End If
            End Try
            lcnDB.Close()
        Else
            'REM 8/Jul/10 - We don't need both new fields
            'REM the ByteLen field is not there so no need to check
            lbooOptionsNotFound = True
        End If

        Dim lcnDBX As ADODB.Connection
        Dim lrsDBx As ADODB.Recordset
        lcnDBX = New ADODB.Connection
        lrsDBx = New ADODB.Recordset
        lcnDBX = New ADODB.Connection  '31/Dec/08 - Change so we can switch between db's 
        ' One connection serves every schema change below and is closed only after the last
        ' upgrade block.
        lcnDBX.Open(Base.gstrConnectionString)
        ' An empty DBID is treated as a database that still needs the key widening, the unique
        ' index and a new identifier.
        If Base.lstrDBID = "" Then
            BugFuncs.AddDebugComment("frmPad.Load - lstrDBID=blank")
            'REM 30/Dec/10 - Add DBID to TopicMatches if not present
            Try
                ' Each statement sits in its own Try, so an error, for example when the change is
                ' already applied, does not stop the statements after it.
                lcnDBX.Execute("ALTER TABLE TopicMatches ADD COLUMN DBID text(50);")
            Catch ex As Exception
            End Try
            'REM 10/Sep/04 - Change TopicCode to 13 characters
            Try
                lcnDBX.Execute("ALTER TABLE Topics ALTER COLUMN TopicCode text(13);")
            Catch ex As Exception
            End Try
            Try
                lcnDBX.Execute("ALTER TABLE Topics ALTER COLUMN ParentTopicCode text(13);")
            Catch ex As Exception
            End Try
            Try
                lcnDBX.Execute("ALTER TABLE TopicDetail ALTER COLUMN TopicCode text(13);")
            Catch ex As Exception
            End Try
            Try
                ' Once this unique index exists, a second topic with the same TopicCode is
                ' rejected. A failure to create it, as when duplicate codes are already stored, is
                ' ignored.
                lcnDBX.Execute("create unique index TopicCode on Topics (TopicCode);")
            Catch ex As Exception
            End Try
            'Generate a new guid and store it in the DBID field
            Dim lguidDBID As Guid
            lguidDBID = New Guid
            lguidDBID = Guid.NewGuid
            ' This update has no Try around it, so an error propagates out of the load handler.
            ' Every TopicMatches row gets the same GUID, and the in-memory copy is set only after
            ' the update succeeds.
            lcnDBX.Execute("Update TopicMatches set DBID = '" & lguidDBID.ToString & "';")
            Base.lstrDBID = lguidDBID.ToString
        End If

        If lbooImgIdxNotFound = True Then
            'Modify TableDefs so the SQL calls work
            BugFuncs.AddDebugComment("frmPad.Load - lbooImgIdxNotFound = True")

            Try
                ' ImgIdx is added and then set to 0 on every existing topic, so old rows hold a
                ' number like new ones.
                lcnDBX.Execute("ALTER TABLE Topics ADD COLUMN ImgIdx INT;")
            Catch ex As Exception
            End Try
            Try
                lcnDBX.Execute("UPDATE Topics SET ImgIdx = 0;")
            Catch ex As Exception
            End Try
        End If

        If lbooTemplateIDNotFound = True Then
            BugFuncs.AddDebugComment("frmPad.Load - lbooTemplateIDNotFound = True")
            Try
                ' TemplateID is added at 13 characters and then altered to 13, which also resizes
                ' the column when it already existed at another width.
                lcnDBX.Execute("ALTER TABLE TopicDetail ADD COLUMN TemplateID text(13);")
            Catch ex As Exception
            End Try
            Try
                'REM fix 24.25.0.xx - change topicdetail.TemplateID to text(13)
                lcnDBX.Execute("ALTER TABLE TopicDetail ALTER COLUMN TemplateID text(13);")
            Catch ex As Exception
            End Try
            Try
                lcnDBX.Execute("ALTER TABLE TopicDetail ADD COLUMN LockingFlag text(50);")
            Catch ex As Exception
            End Try
            '8/Jan/04 - Changed to set the lockingflag
            Try
                ' LockingFlag is filled on every TopicDetail row with the value HelpLinks.Unlock
                ' returns.
                lcnDBX.Execute("UPDATE TopicDetail SET LockingFlag = '" & HelpLinks.Unlock("") & "';")
            Catch ex As Exception
            End Try
            Try
                lcnDBX.Execute("ALTER TABLE TopicMatches ADD COLUMN DBver text(10);")
            Catch ex As Exception
            End Try
            Try
                ' DBver is stamped with this executable's product version. The ByteLen and Options
                ' blocks stamp it again, so after several upgrades it still holds this version.
                lcnDBX.Execute("UPDATE TopicMatches SET DBver = '" & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductVersion() & "';")
            Catch ex As Exception
            End Try
            Try
                ' The LICENSES table is created with five text columns; a failure, as when the
                ' table exists, is ignored.
                lcnDBX.Execute("CREATE TABLE LICENSES (1 text(50), 2 text(50), 3 text(50), 4 text(50), 5 Text(1));")
            Catch ex As Exception
            End Try
        End If

        If lbooByteLenNotFound = True Then
            BugFuncs.AddDebugComment("frmPad.Load ByteLen DB updates")
            Try
                ' ByteLen is added and set to -1 on every existing TopicDetail row.
                lcnDBX.Execute("ALTER TABLE TopicDetail ADD COLUMN ByteLen INT;")
            Catch ex As Exception
            End Try
            Try
                lcnDBX.Execute("UPDATE TopicDetail SET ByteLen = -1;")
            Catch ex As Exception
            End Try
            Try
                lcnDBX.Execute("UPDATE TopicMatches SET DBver = '" & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductVersion() & "';")
            Catch ex As Exception
            End Try
        End If

        If lbooOptionsNotFound = True Then
            BugFuncs.AddDebugComment("frmPad.Load Options DB updates")
            Try
                ' Options holds up to 15 characters. Existing rows become 'Default', the same
                ' value AddBranch passes for new topics.
                lcnDBX.Execute("ALTER TABLE TopicDetail ADD COLUMN Options text(15);")
            Catch ex As Exception
            End Try
            Try
                lcnDBX.Execute("UPDATE TopicDetail SET Options = 'Default';")
            Catch ex As Exception
            End Try
            Try
                lcnDBX.Execute("UPDATE TopicMatches SET DBver = '" & FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).ProductVersion() & "';")
            Catch ex As Exception
            End Try
        End If

        lcnDBX.Close()

        'Allow for the Layouts directory not being there on startup
        Try
            Dim lstr As String
            ' The Layouts folder, and the Spelling folder below, sit next to the executable.
            ' CreateDirectory does nothing when a folder exists, and any other error is ignored.
            lstr = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\Layouts\"
            System.IO.Directory.CreateDirectory(lstr)
        Catch
        End Try

        'Allow for the Spelling directory not being there on startup
        Try
            Dim lstr As String
            lstr = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\Spelling\"
            System.IO.Directory.CreateDirectory(lstr)
        Catch
        End Try

        SetMenusText()
        ToolCoolbar.PopulateContextMenu()

        'Precaution to preserve case text in the rich text box, 4/Jul/03
        Me.Editor.AutoWordSelection = False

        ' _baseHost holds the localized InternalLink_Tag text.
        _baseHost = LangText.GetString("InternalLink_Tag")

        ' Fills the tree and the Bookmarks and Templates menus, then shows the startup page, or
        ' the startup topic when the page is off.
        RefreshTree(Nothing, Nothing)
        RebuildBookmarksMenu()
        RefreshTemplatesMenu()
        If _showStartupPage Then
            ShowStartupDocument(Nothing, Nothing)
        ElseIf _startupTopicCode <> "" Then
            HelpLinks.LooptoNode(_startupTopicCode, TreeView1, _viewMode)
        End If
    End Sub
#End Region

#Region " TreeView1_ Events "
    ''' <summary>
    ''' Loads the selected topic only in NotDragging mode and while no refresh is suppressed.
    ''' AddBranch calls it directly with Nothing arguments, which works because neither argument is
    ''' read.
    ''' </summary>
    Private Sub OnTreeViewAfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim lstrTag As String
        lstrTag = ""
        ' The Tag is read inside a Try only to build the debug message; on failure the message
        ' carries an empty tag.
        Try
            lstrTag = TreeView1.SelectedNode.Tag
        Catch
        End Try

        BugFuncs.AddDebugComment("frmPad.TreeView1_AfterSelect " & lstrTag)
        ' AddBranch raises _suppressRefresh while it rebuilds and reselects the tree, so those
        ' selection changes do not load topics in the middle of the rebuild.
        If _viewMode = PadLayout.NotDragging And _suppressRefresh = False Then
            SetBusyCursor(Me, True)
            _selectedTopicCode = TreeView1.SelectedNode.Tag
            LoadSelectedNode()
            SetBusyCursor(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Saves the editor content before the click can change the selection, then selects the node
    ''' under the pointer.
    ''' </summary>
    Private Sub OnTreeViewMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
        BugFuncs.AddDebugComment("frmPad.TreeView1_MouseDown")

        SaveCurrentRtf()

        With e
            _lastMouseLocation.Y = .Y : _lastMouseLocation.X = .X
        End With
        ' GetNodeAt returns Nothing over empty space, which clears the selection.
        TreeView1.SelectedNode = Me.TreeView1.GetNodeAt(_lastMouseLocation)
        'REM Issue 24.7.2.4
        'REM show node if selected on mouse down
        If TreeView1.SelectedNode IsNot Nothing Then
            ' In any mode other than NotDragging, AfterSelect skips loading, so the topic is
            ' loaded here on mouse-down instead; in NotDragging mode AfterSelect does the load.
            If _viewMode <> PadLayout.NotDragging Then
                BugFuncs.AddDebugComment("frmPad.TreeView1_MouseDown - Showing topic")
                SetBusyCursor(Me, True)
                _selectedTopicCode = TreeView1.SelectedNode.Tag
                LoadSelectedNode()
                SetBusyCursor(Me, False)
            End If
        Else
            BugFuncs.AddDebugComment("frmPad.TreeView1_MouseDown - Normal topic")
        End If
    End Sub

    Private Sub OnTreeViewMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseUp
        ' Clearing the flag on every mouse-up means a suppression left set elsewhere cannot block
        ' loading on later selections.
        _suppressRefresh = False
        BugFuncs.AddDebugComment("frmPad.TreeView1_MouseUp")
        If TreeView1.SelectedNode Is Nothing Then
            Exit Sub
        End If

        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Right
                'REM 14/Apr/11 - Popup now handled elsewhere
        End Select
    End Sub
#End Region

#Region " Popup Menu Events "

    ''' <summary>
    ''' Both the context menu item and the File menu item add a branch with no template.
    ''' </summary>
    Private Sub OnAddBranchClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddItemMenu.Click, _menuFileNewBranch.Click
        AddBranch("")
    End Sub

    ''' <summary>
    ''' Returns True only after a complete add. The early exits for no selection, an empty name or a
    ''' tilde return False, and exceptions propagate after the Finally runs.
    ''' </summary>
    Private Function AddBranch(ByVal strTemplateID As String) As Boolean
        AddBranch = False

        SaveCurrentRtf()

        Dim llngNewLevel As Long
        ' The new level is one deeper than the selected node's; for example, a child of a level-2
        ' topic gets level 3.
        llngNewLevel = HelpLinks.GetTopicLevel(TreeView1.SelectedNode) + 1
        Try
            If TreeView1.SelectedNode Is Nothing Then
                System.Windows.Forms.MessageBox.Show(LangText.GetString("Pad_MustSelectParent").Replace("[CR]", Environment.NewLine), AppCaption.GetCaption(""), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If
            Dim lobjNode As TreeNode
            lobjNode = TreeView1.SelectedNode
            _parentTopicCode = lobjNode.Tag
            SetBusyCursor(Me, False)

            Dim lstrNewTopicName As String

            'Add empty topic 
            Dim lobjIB As New AppBasic.InputBox
            lstrNewTopicName = lobjIB.Display(LangText.GetString("Pad_EnterBranch"), AppCaption.GetCaption(LangText.GetString("Pad_NewSubBranch")), "")
            lobjIB.Dispose()

            If lstrNewTopicName = "" Then
                Exit Function
            End If
            ' The name goes through JetSQLFixup before the tilde check, and the fixed-up text is
            ' what the node and AddNewTopic receive.
            lstrNewTopicName = AppBasic.strman.JetSQLFixup(lstrNewTopicName)

            'Sub pick up for tilde character
            If AppBasic.strman.InStrGet(lstrNewTopicName, "~") > 0 Then
                System.Windows.Forms.MessageBox.Show(LangText.GetString("Pad_BranchCharWarn"), AppCaption.GetCaption(""), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Function
            End If

            SetBusyCursor(Me, True)
            ' The number is one past the last stored topic number, and the code is the next prefix
            ' followed by T and that number padded to seven digits; for example, number 42 gives
            ' the prefix followed by T0000042.
            Base.glngLastTopicNum = HelpLinks.GetLastTopicNum() + 1
            'FLEX:8 & Max 7 chars
            _newTopicCode = "T" & AppBasic.strman.FormatNumberGet(Base.glngLastTopicNum, "0000000")
            'Next topic prefix
            _newTopicCode = CStr(HelpLinks.GetNextTopicPrefix()) & "T" & AppBasic.strman.FormatNumberGet(Base.glngLastTopicNum, "0000000")

            TreeView1.BeginUpdate()
            Dim lobjNewNode As TreeNode

            ' The node is added and tagged with the new code before the database row is written.
            lobjNewNode = TreeView1.SelectedNode.Nodes.Add(lstrNewTopicName)
            With lobjNewNode
                .Tag = _newTopicCode
            End With
            TreeView1.SelectedNode.ExpandAll()
            Dim lintNewMoveBranchIncr As Integer
            ' The move increment is the configured step times the result of GetMaxChildren for the
            ' parent; for example, a step of 10 with a result of 3 gives 30.
            lintNewMoveBranchIncr = Base.gintMoveBranchIncr * HelpLinks.GetMaxChildren(TreeView1.SelectedNode)
            HelpLinks.AddNewTopic(llngNewLevel, lstrNewTopicName, _newTopicCode, _parentTopicCode, "", 0, strTemplateID, _lockingFlag, lintNewMoveBranchIncr, "Default")
            SetBusyCursor(Me, False)
            TreeView1.SelectedNode = lobjNewNode
            _viewMode = PadLayout.NotDragging
            ' NotDragging is set and AfterSelect is called by hand so the new topic loads at once.
            ' The flag is then raised so that reloading the tree and reselecting the node do not
            ' load it again.
            OnTreeViewAfterSelect(Nothing, Nothing)
            _suppressRefresh = True
            ' LoadTree rebuilds the tree from the data, so lobjNewNode is no longer in it and the
            ' node is found again by its code.
            HelpLinks.LoadTree(TreeView1, _topicRecords, False, Base.gstrSortOrder)
            _selectedTopicCode = _newTopicCode
            HelpLinks.SelectTopicNode(_selectedTopicCode, TreeView1, _viewMode)
            _suppressRefresh = False
            TreeView1.EndUpdate()
            lobjNode = Nothing
        Finally
            ' The Finally restores the cursor on every exit, including the early Exit Function
            ' paths.
            SetBusyCursor(Me, False)
        End Try
        AddBranch = True
    End Function

    ''' <summary>
    ''' Renames the selected topic in the Topics table first and in the tree second.
    ''' </summary>
    Private Sub OnRenameBranchClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuItemRename.Click
        BugFuncs.AddDebugComment("frmPad.mnuItemRename_Click")

        Dim lstrNewTopicName As String
        Dim lobjConnection As New ADODB.Connection
        Dim lrstRecordset As New ADODB.Recordset
        Dim lstrSQL As String
        Dim lobjNode As TreeNode
        Try
            If TreeView1.SelectedNode Is Nothing Then
                System.Windows.Forms.MessageBox.Show(LangText.GetString("Pad_MustSelectABranch"), AppCaption.GetCaption(""), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            lobjNode = TreeView1.SelectedNode
            SetBusyCursor(Me, True)
            Dim lobjIB As New AppBasic.InputBox

            lstrNewTopicName = lobjIB.Display(LangText.GetString("Pad_EnterBranchName"), AppCaption.GetCaption(LangText.GetString("Pad_NewBranch")), TreeView1.SelectedNode.Text)
            lobjIB.Dispose()
            If lstrNewTopicName = "" Then Exit Sub
            lstrNewTopicName = AppBasic.strman.JetSQLFixup(lstrNewTopicName)

            lobjConnection = New ADODB.Connection
            lobjConnection.Open(Base.gstrConnectionString)

            lstrSQL = "UPDATE Topics SET Topics.Title = ? WHERE (((Topics.TopicCode)=?));"
            ' A bound parameter carries text exactly as given, so the fixed-up name is reversed
            ' with UnJetSQLFixup before it is bound.
            Dim lstrTitle As String = AppBasic.strman.UnJetSQLFixup(lstrNewTopicName)
            Dim lstrTopicCode As String = Convert.ToString(TreeView1.SelectedNode.Tag)
            Dim lcmdUpdate As New ADODB.Command
            lcmdUpdate.ActiveConnection = lobjConnection
            lcmdUpdate.CommandText = lstrSQL
            ' Parameters bind by position to the two ? marks, Title first and then TopicCode. The
            ' size is at least 1, so an empty value still gets a valid length: Len of an empty
            ' string is 0, and Math.Max raises it to 1.
            lcmdUpdate.Parameters.Append(lcmdUpdate.CreateParameter("Title", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(lstrTitle)), lstrTitle))
            lcmdUpdate.Parameters.Append(lcmdUpdate.CreateParameter("TopicCode", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(lstrTopicCode)), lstrTopicCode))
            lcmdUpdate.Execute()
            lobjConnection.Close()

            ' The node text changes only after the update succeeds. An exception leaves the node
            ' unchanged, and the Finally still resets the cursor.
            TreeView1.SelectedNode.Text = AppBasic.strman.UnJetSQLFixup(lstrNewTopicName)
            SetBusyCursor(Me, False)
            lobjNode = Nothing
        Finally
            SetBusyCursor(Me, False)
        End Try

    End Sub
#End Region

End Class
