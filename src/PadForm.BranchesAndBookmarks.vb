Imports RTFStand
Imports AppBasic
Imports IPTemplates
Imports WinOnly
Imports IPIconsPack
Imports AppBasic.strman
Imports AppBasic.apphealth
Imports RTFStand.GeneralRTFUI

Partial Friend Class PadForm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal. For example, it's
    ''' becomes it''s. A null value gives an empty string.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
#Region " Menu event handler "
    'For the file maintenance screen
    Private Sub ShowBranchProperties(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuItemProperties.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuItemProperties_Click")
        Dim strTopicCode As String
        Dim frmProps As branchprops

        Try
            ' Reading Tag with no node selected throws. That is caught and treated as nothing to
            ' show.
            strTopicCode = TreeView1.SelectedNode.Tag
        Catch
            'do nothing, it handled the error
            Exit Sub
        End Try

        'Refresh the Properties form
        frmProps = New branchprops(_iconResource.ilTreeIcons)
        ' The topic code is captured in strTopicCode before the dialog, so the same topic can be reselected
        ' after the tree is reloaded.
        frmProps.TopicCode = TreeView1.SelectedNode.Tag
        frmProps.BranchTitle = TreeView1.SelectedNode.Text
        frmProps.IconIndex = TreeView1.SelectedNode.ImageIndex
        frmProps.Owner = Me
        Application.DoEvents()
        frmProps.ShowDialog()
        Application.DoEvents()

        If frmProps.DialogResult = Windows.Forms.DialogResult.OK Then
            'This screen has to show all of the Branches - even those children that are hidden.
            SetBusyCursor(Me, True)
            _suppressRefresh = True
            HelpLinks.PopulateTree(TreeView1, _topicRecords, False, gstrSortOrder)
            _suppressRefresh = False
            SetBusyCursor(Me, False)

            'Now that we have the full tree back up, reselect the node after the modification
            HelpLinks.SelectTopicNode(strTopicCode, TreeView1, _viewMode)  'uses the topic code to select the node
            TreeView1.SelectedNode.Expand()
        End If
    End Sub
    Private Sub RefreshTree(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuToolsRefresh.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuToolsRefresh_Click")

        SetBusyCursor(Me, True)

        'this event handler will clear, and refresh the treeview
        SaveCurrentRtf()

        ' Clearing the selection first stops the old node from staying selected across the reload.
        TreeView1.SelectedNode = Nothing

        'This functionality was put in a global for re-usability
        HelpLinks.PopulateTree(TreeView1, _topicRecords, False, gstrSortOrder)
        ' An empty value in the first record means the database holds no topics.
        If _topicRecords(0).Value <> "" Then
            TreeView1.SelectedNode = TreeView1.Nodes(0)
            _selectedTopicCode = TreeView1.SelectedNode.Tag
        Else
            'there is an empty tree
            _selectedTopicCode = ""
            _lockingFlag = ""
        End If
        SetBusyCursor(Me, False)
    End Sub
    Private Sub CopyBranchHere(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuCopyBranchHere.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDCopyBranchHere_Click")
        Dim lngLevel As Long
        Dim newNode As New TreeNode
        'check that we have targets
        If DropTargetNode Is Nothing Then
            Exit Sub
        Else
            ' Dropping a node on itself is ignored.
            If Not DropTargetNode.Equals(DraggedNode) Then
                SetBusyCursor(Me, True)
                'first we add the child to the selected node - $ newNode
                glngLastTopicNum = HelpLinks.GetLastTopicNum() + 1
                'new branch parent = selected branch
                'new branch level = parent level +1
                _newTopicCode = HelpLinks.GetNextTopicPrefix() & "T" & strman.FormatNumberGet(glngLastTopicNum, "0000000")
                _parentTopicCode = DropTargetNode.Tag
                'now add the new rows
                newNode.Text = DraggedNode.Text
                newNode.Tag = _newTopicCode
                newNode.ImageIndex = DraggedNode.ImageIndex
                newNode.SelectedImageIndex = DraggedNode.SelectedImageIndex
                DropTargetNode.Nodes.Add(newNode)
                DropTargetNode.Expand()
                '**********************************************************************
                lngLevel = HelpLinks.GetTopicLevel(DropTargetNode) + 1
                ' Writes the database row after the tree node is added. The new node carries the
                ' new code, not the dragged node's tag.
                HelpLinks.AddNewTopic(lngLevel, DraggedNode.Text, _newTopicCode, _parentTopicCode, DraggedNode.Tag, DraggedNode.ImageIndex, "", _lockingFlag, 0, "Default")
                SetBusyCursor(Me, False)
            End If
        End If
    End Sub
    Private Sub LinkBranchHere(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuLinkBranchHere.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDLinkBranchHere_Click")
        Dim dbTopicPaste As New ADODB.Connection
        Dim strSQLq As String
        Dim lngLevel As Long
        Dim newNode As New TreeNode
        'check that we have targets
        If DropTargetNode Is Nothing Then
            Exit Sub
        Else
            If Not DropTargetNode.Equals(DraggedNode) Then
                SetBusyCursor(Me, True)
                _suppressRefresh = True
                '******************************************************************************************
                dbTopicPaste = New ADODB.Connection
                dbTopicPaste.Open(gstrConnectionString)

                'first we add the child to the selected node - $ newNode
                glngLastTopicNum = HelpLinks.GetLastTopicNum() + 1
                'new branch parent = selected branch
                'new branch level = parent level +1
                _parentTopicCode = DropTargetNode.Tag
                ' The new row's [Level] is one more than the value returned for the drop target.
                lngLevel = HelpLinks.GetTopicLevel(DropTargetNode) + 1
                TopicSuffix = HelpLinks.GetLinkCode(DraggedNode.Tag)
                ' The new code keeps the dragged topic's suffix and takes a new prefix.
                _newTopicCode = HelpLinks.GetNextTopicPrefix() & TopicSuffix
                newNode.Text = DraggedNode.Text
                newNode.Tag = _newTopicCode
                DropTargetNode.Nodes.Add(newNode)
                DropTargetNode.Expand()

                '**********************************************************************
                '***** now we start with the INSERT INTO ... SELECT FROM style of queries
                '**********************************************************************
                strSQLq = "INSERT INTO Topics ( [Level], Title, TopicCode, ParentTopicCode, SeqNum, InUse, ImgIdx ) " _
                    & "SELECT " & lngLevel & " AS Expr1, Title, '" & SqlText(_newTopicCode) & "' AS Expr3, '" _
                    & SqlText(_parentTopicCode) & "' AS Expr4, SeqNum, InUse, ImgIdx FROM Topics WHERE TopicCode='" & SqlText(DraggedNode.Tag) & "';"

                dbTopicPaste.Execute(strSQLq)

                dbTopicPaste.Close()
                _suppressRefresh = False
                SetBusyCursor(Me, False)
            End If
        End If
    End Sub
    Private Sub DeleteBranches(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuItemDeleteBranches.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuItemDeleteBranches_Click")
        Dim iNumOfBranchesToDelete As Integer
        Dim iCounter As Integer
        Dim strSQLq As String
        Dim dbCon As New ADODB.Connection
        Dim descendantNode As TreeNode
        Dim descendantNodes() As TreeNode

        'check for the trivial case...that no nodes are selected
        If TreeView1.SelectedNode Is Nothing Then
            System.Windows.Forms.MessageBox.Show(LangText.GetString("Pad_MustSelectABranch"), AppCaption.GetCaption(""), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If

        'may not always want to allow this
        If TreeView1.SelectedNode.GetNodeCount(True) = 0 Then
            System.Windows.Forms.MessageBox.Show(LangText.GetString("Pad_MustUseDelBranch"), AppCaption.GetCaption(""), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Warning)
            Exit Sub
        End If
        If System.Windows.Forms.MessageBox.Show(LangText.GetString("Pad_ConfirmDelBranches"), AppCaption.GetCaption(""), Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        SetBusyCursor(Me, True)
        _suppressRefresh = True
        '******************************************************************************************
        dbCon = New ADODB.Connection
        dbCon.Open(gstrConnectionString)

        '***************************************************************************************
        iCounter = -1
        'choose the selected node
        'and let the user know how many branches will be deleted
        iNumOfBranchesToDelete = TreeView1.SelectedNode.GetNodeCount(True)
        ' One step per collected descendant. The selected node itself adds no step.
        ProgressIndicator.Maximum = iNumOfBranchesToDelete
        ProgressIndicator.Minimum = 0
        ProgressIndicator.Value = 0
        ' ReDim gives indexes 0 to the descendant count, one slot more than needed. iCounter
        ' starts at -1 and goes into the call below.
        ReDim descendantNodes(iNumOfBranchesToDelete)
        'get array of trees that will be deleted
        HelpLinks.CollectSubtreeNodes(TreeView1.SelectedNode.Nodes(0), descendantNodes, iCounter, False)

        'first delete the selected node
        strSQLq = "Delete * from Topics where TopicCode = '" & SqlText(TreeView1.SelectedNode.Tag) & "';"
        dbCon.Execute(strSQLq)
        iNumOfBranchesToDelete = HelpLinks.CountContentLinks(TreeView1.SelectedNode.Tag)
        If iNumOfBranchesToDelete = 1 Then
            ' TopicDetail is keyed by the value derived from the tag, not by the tag itself. It is
            ' removed only when the call above returns 1.
            strSQLq = "Delete * from TopicDetail where TopicCode = '" & SqlText(HelpLinks.GetLinkCode(TreeView1.SelectedNode.Tag)) & "';"
            dbCon.Execute(strSQLq)
        End If
        ' Trims the array to indexes 0..iCounter. If iCounter is still -1, the array is empty and
        ' the loop does nothing.
        ReDim Preserve descendantNodes(iCounter)
        For Each descendantNode In descendantNodes
            strSQLq = "Delete * from Topics where TopicCode = '" & SqlText(descendantNode.Tag) & "';"
            dbCon.Execute(strSQLq)
            iNumOfBranchesToDelete = HelpLinks.CountContentLinks(descendantNode.Tag)
            If iNumOfBranchesToDelete = 1 Then
                strSQLq = "Delete * from TopicDetail where TopicCode = '" & SqlText(HelpLinks.GetLinkCode(descendantNode.Tag)) & "';"
                dbCon.Execute(strSQLq)
            End If
            ProgressIndicator.Increment(1)
        Next
        'and close the database connection
        dbCon.Close()

        strman.Sleep(1) 'ensure no race condition
        HelpLinks.PopulateTree(TreeView1, _topicRecords, False, gstrSortOrder)
        _suppressRefresh = False
        ' An empty first record means the whole tree is gone, so the startup document is shown
        ' instead of selecting a node.
        If _topicRecords(0).Value = "" Then
            'at this point we have a new tree so lets put the initial node letters in there
            ShowStartupDocument(Nothing, Nothing)
        Else
            TreeView1.SelectedNode = TreeView1.Nodes(0)
        End If
        ProgressIndicator.Value = 0
        SetBusyCursor(Me, False)
        '******************************************************************************************
    End Sub
#End Region
#Region " Event handler procedures "
    Private Sub HandleLinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles Editor.LinkClicked
        ProbHand.BugFuncs.AddDebugComment("frmPad.RichTextBox1_LinkClicked")
        Const coshttp As String = "http://"
        Dim strLinkPrefix As String = (coshttp & _baseHost & ":").ToUpper()
        If InStrGet(e.LinkText.ToUpper(), strLinkPrefix) > 0 Then
            _newTopicCode = e.LinkText.ToUpper().Replace(strLinkPrefix, "")
            _newTopicCode = _newTopicCode.Trim
            ' Saves the current document before jumping so edits aren't lost.
            SaveCurrentRtf()
            HelpLinks.SelectTopicNode(_newTopicCode, TreeView1, _viewMode)

        Else
            ' Every other link is URL-decoded before it is opened.
            LinkOpener.OpenLink(System.Web.HttpUtility.UrlDecode(e.LinkText), Me)
        End If

    End Sub
    ''' <summary>
    ''' show a tip of the day form
    ''' </summary>
    Private Sub ShowTipOfTheDay(Optional ByVal overrideStartup As Boolean = False)
        ' Create and display the Tip of the Day
        Dim objToDiplay As TipOfTheDay = New TipOfTheDay
        With objToDiplay
            objToDiplay.Owner = Me
            .FormIcon = Me.Icon
            ' The stored last tip number is read with a default of "0". It is written back after
            ' Display so the next run carries on from it.
            objToDiplay.LastTipNum = CInt(AppBasic.apphealth.GetSetting("Last Tip of the Day", "0"))
            .OverideStartup = overrideStartup
            .Display()
            AppBasic.apphealth.SaveSetting("Last Tip of the Day", CStr(objToDiplay.LastTipNum))
        End With
        objToDiplay = Nothing
        Me.Focus()
    End Sub

    Private Sub OnFormShown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ShowTipOfTheDay()
    End Sub

    Private Sub UpdateBranchMenuEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddGroupContextMenu.Popup
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuMainEditTabCall")
        RefreshItemTemplateMenu()
        Dim intCtr As Integer
        Dim x As MenuItem
        Dim hasChildBranches As Boolean = False

        '**** Test to see if any branch is selected. If not, disable everything.
        If TreeView1.SelectedNode Is Nothing Then
            For intCtr = 0 To Me.AddGroupContextMenu.MenuItems.Count - 1
                Me.AddGroupContextMenu.MenuItems.Item(intCtr).Enabled = False
            Next
            Exit Sub
        Else
            '***** Test to see if there are any children below it
            If TreeView1.SelectedNode.GetNodeCount(True) > 0 Then
                hasChildBranches = True
            End If
            For intCtr = 0 To Me.AddGroupContextMenu.MenuItems.Count - 1
                x = Me.AddGroupContextMenu.MenuItems.Item(intCtr)

                ' With children, Delete is disabled and Delete Branches enabled. Without children,
                ' the reverse.
                ' Every other item is enabled. Items are matched by caption text.
                If x.Text = _menuItemDelete.Text And hasChildBranches Then
                    x.Enabled = False
                ElseIf x.Text = _menuItemDeleteBranches.Text And hasChildBranches Then
                    x.Enabled = True
                ElseIf x.Text = _menuItemDelete.Text And hasChildBranches = False Then
                    x.Enabled = True
                ElseIf x.Text = _menuItemDeleteBranches.Text And hasChildBranches = False Then
                    x.Enabled = False
                Else
                    x.Enabled = True
                End If
                x = Nothing
            Next
        End If
    End Sub
    Private Sub UpdateDragMenuState(ByVal sender As Object, ByVal e As System.EventArgs) Handles _contextMenuNodeDrag.Popup
        ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNodeDrag_Popup")
        'based on the child nodes one is allowed to copy only

        If DraggedNode.GetNodeCount(True) > 0 Then
            _menuCopyBranchHere.Enabled = True
            _menuLinkBranchHere.Enabled = True
            _menuNodeCopyHere.Enabled = True
            _menuNodeMoveHere.Enabled = True

            If DropTargetNode IsNot Nothing Then
                ' Move Here is turned off when either test below returns True for the drop target.
                If HelpLinks.IsDescendantOfTopic(DropTargetNode, TreeView1.SelectedNode.Tag) Then
                    'if the target is a child of the select node
                    _menuNodeMoveHere.Enabled = False
                ElseIf HelpLinks.IsDescendantOfTopic(DropTargetNode, DraggedNode.Tag) Then
                    _menuNodeMoveHere.Enabled = False
                End If
            End If
            _menuNodeLinkHere.Enabled = True

            _menuMoveBranchHere.Enabled = False
        Else
            _menuCopyBranchHere.Enabled = True
            _menuLinkBranchHere.Enabled = True
            _menuNodeCopyHere.Enabled = False
            _menuNodeMoveHere.Enabled = False
            _menuNodeLinkHere.Enabled = False
            _menuMoveBranchHere.Enabled = True
        End If
    End Sub
    Private Sub ShowPageSetup(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuFilePageSetup.Click
        Application.DoEvents()
        Dim oPageSetupDlg As PageSetupDialog
        'set the page's setting to the defaults that are already setup
        Try
            oPageSetupDlg = New PageSetupDialog
            ' The same PageSettings object is handed over, so changes made in the dialog land in
            ' m_PageSettings.
            oPageSetupDlg.PageSettings = m_PageSettings
            oPageSetupDlg.ShowDialog()
        Catch exGen As Exception
            MessageBox.Show(exGen.Message, AppCaption.GetCaption(""), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    Private Sub RememberMouseLocation(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseMove
        'this procedure takes the coordinates of the mouse, and populates a point coordinate
        'this will then help define the discreet location of the mouse
        With e
            ' Kept in tree client coordinates for later use in locating the node under the
            ' pointer.
            _lastMouseLocation.Y = .Y
            _lastMouseLocation.X = .X
        End With
    End Sub
    Private Sub MoveBranchHere(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuMoveBranchHere.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDMoveBranchHere_Click")
        Dim dbTopicMove As New ADODB.Connection
        Dim strSQL As String
        Dim lngLevel As Long
        'check that we have targets
        If DropTargetNode Is Nothing Then
            Exit Sub
        Else
            If Not DropTargetNode.Equals(DraggedNode) Then
                SetBusyCursor(Me, True)
                'a node that has a parent cannot be added to another parent, so add a clone and remove the existing node later.
                DropTargetNode.Nodes.Add(CType(DraggedNode.Clone(), TreeNode))
                DropTargetNode.Expand()
                dbTopicMove = New ADODB.Connection
                dbTopicMove.Open(gstrConnectionString)

                'first we need to get the proper parent data
                lngLevel = HelpLinks.GetTopicLevel(DropTargetNode) + 1
                'now update this record in the database
                strSQL = "UPDATE Topics SET ParentTopicCode = '" & SqlText(DropTargetNode.Tag) & "', [Level] = " & lngLevel & " WHERE TopicCode='" & SqlText(DraggedNode.Tag) & "';"
                dbTopicMove.Execute(strSQL)
                dbTopicMove.Close()
                DraggedNode.Remove()
                SetBusyCursor(Me, False)
            End If
        End If
    End Sub
    Private Sub SaveSettingsOnClose(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Saves the open document before settings are written and the form closes.
        SaveCurrentRtf()

        AppShutdown.RemoveTemporaryFiles()
        AppBasic.apphealth.SaveSetting("Tree Width", CStr(Me.TreeView1.Width))
        AppBasic.apphealth.SaveSetting("Document Word Wrap", CStr(_documentWordWrap))
        AppBasic.apphealth.SaveSetting("Browser Font Size", CStr(BrowserHost.GetFontSize()))
        ' Stored as a signed ARGB integer. Opaque red is saved as -65536.
        AppBasic.apphealth.SaveSetting("RTF Highlight Colour", _highlightColor.ToArgb().ToString)
        AppBasic.apphealth.SaveSetting("AlwaysOnTop", CStr(_alwaysOnTop))

        'save the search history
        _searchBox.SaveSearchHistory()
        Application.DoEvents()
        ' The trial reminder is skipped when a restart is pending. It is shown only if the caption
        ' contains "TRIAL" in any case, and all settings are saved before it.
        If gbooNeedToRestartProgAfterCFU = False Then
            'remind the user when this is a trial version
            If InStrGet(AppCaption.GetCaption("").ToUpper, "TRIAL") > 0 Then
                Dim objTrialRemind As New frmRemind
                objTrialRemind.TrialExpired = False
                objTrialRemind.Owner = Me
                objTrialRemind.ShowDialog()
                Application.DoEvents()
            End If
        End If
    End Sub
    Private Sub ExpandAllBranches(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuToolsExpandAll.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuToolsExpandAll_Click")
        Dim MyNode As TreeNode = New TreeNode
        SetBusyCursor(Me, True)

        SaveCurrentRtf()

        '***** save the selected node and clear it while expanding (otherwise the selected node is shown)
        MyNode = TreeView1.SelectedNode
        TreeView1.SelectedNode = Nothing
        TreeView1.BeginUpdate()
        TreeView1.ExpandAll()
        ' Restoring the saved node here overrides whichever node the AfterExpand handler selected
        ' while the selection was empty during ExpandAll.
        TreeView1.SelectedNode = MyNode
        TreeView1.EndUpdate()
        SetBusyCursor(Me, False)
    End Sub
    Private Sub CollapseAllBranches(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuToolsCollapseAll.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuToolsCollapseAll_Click")
        Dim MyNode As TreeNode = New TreeNode
        SetBusyCursor(Me, True)

        SaveCurrentRtf()

        '***** save the selected node and clear it while collapsing (otherwise the selected node is shown)
        MyNode = TreeView1.SelectedNode
        TreeView1.SelectedNode = Nothing
        TreeView1.BeginUpdate()
        TreeView1.CollapseAll()
        ' Restoring the saved node here overrides whichever node the AfterCollapse handler
        ' selected while the selection was empty during CollapseAll.
        TreeView1.SelectedNode = MyNode
        TreeView1.EndUpdate()
        SetBusyCursor(Me, False)
    End Sub
    Private Sub SelectFallbackNode(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterExpand
        'If the selected node is null, update the selected
        If TreeView1.SelectedNode Is Nothing Then
            TreeView1.SelectedNode = e.Node
        End If
    End Sub
    Private Sub SelectFallbackNodeOnCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCollapse
        'If the selected node is null, update the selected
        If TreeView1.SelectedNode Is Nothing Then
            TreeView1.SelectedNode = e.Node
        End If
    End Sub
    ''' <summary>
    ''' find and replace
    ''' </summary>
    Private Sub ShowFindReplace(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuEditFindReplace.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuEditFindReplace_Click")
        Dim x As ReplaceDialog

        'put up the search form
        x = New ReplaceDialog(Editor, LangText.GetString("Pad_mnuEditFindReplace").Replace("&", ""))
        With x
            .Owner = Me
            ' Shown modeless, so the editor stays usable while the dialog is open.
            .Show()
        End With
    End Sub
    Private Sub RebuildBookmarksMenu()
        ProbHand.BugFuncs.AddDebugComment("frmPad.RefreshBookMarksMenu")
        Dim objBookmarks As New InitalXMLConfig(InitalXMLConfig.XmlConfigType.LocalUserGroup, lstrDBID, "")
        Dim booFound As Boolean = False
        Dim z As Integer
        Dim i As Integer
        Dim tmpMenuItems() As MenuItem
        Dim strBookmarkImgIdx As String
        Dim strBookmarkName As String
        Dim h As EventHandler

        '***** local variables
        Dim lngItemCount As Long
        Dim xlngImgNum As Long
        Dim intImgIdx As Integer

        With objBookmarks

            h = New EventHandler(AddressOf Me.OpenBookmark)

            ' The menu is rebuilt from scratch, keeping only the add item, the remove item and the
            ' separator.
            Me._menuBookmarks.MenuItems.Clear()
            Me._menuBookmarks.MenuItems.AddRange(New MenuItem() {Me._menuBookmarksAdd, Me._menuBookmarksRemove, Me._menuBookmarksSeparator})
            Me._enhancedMenu.SetImageIndex(Me._menuBookmarksAdd, -1)
            Me._enhancedMenu.SetImageIndex(Me._menuBookmarksRemove, -1)
            Me._enhancedMenu.SetImageIndex(Me._menuBookmarksSeparator, -1)

            lngItemCount = strman.Val(.GetValue("ItemCount", ""))

            ' The upper bound is inclusive, so ItemCount plus one indexes are read. Entries with
            ' an empty name are skipped, which leaves gaps harmless.
            For z = 0 To CInt(lngItemCount)
                strBookmarkName = .GetValue("BookmarkName" & "-" & z, "")
                strBookmarkImgIdx = .GetValue("BookmarkImgIdx" & "-" & z, "")
                If strBookmarkName <> "" Then
                    booFound = True
                    ReDim Preserve tmpMenuItems(i)
                    tmpMenuItems(i) = New MenuItem
                    AddHandler tmpMenuItems(i).Click, h
                    Try
                        ' A missing or non-numeric image index falls back to 0.
                        xlngImgNum = CLng(strBookmarkImgIdx)
                    Catch
                        xlngImgNum = 0
                    End Try

                    'offset the index so that it does not collide with the lower indexed imagelist icons
                    intImgIdx = IPIconsPack.ResFuncs.GetImgIdx(CInt(xlngImgNum))
                    tmpMenuItems(i) = New MenuItem(strBookmarkName, h, Shortcut.None)
                    ' Bookmark icons are placed 1000 above the other image list icons. For
                    ' example, image 3 maps to 1003.
                    Me._enhancedMenu.SetImageIndex(tmpMenuItems(i), intImgIdx + 1000)
                    i = i + 1
                End If
            Next
            ' booFound turns True only when at least one bookmark was found. Without it, tmpMenuItems
            ' would still be Nothing here.
            If booFound Then
                Me._menuBookmarks.MenuItems.AddRange(tmpMenuItems)
            End If
        End With
        objBookmarks = Nothing
    End Sub
    Private Sub OpenBookmark(ByVal sender As Object, ByVal e As EventArgs)
        '***** Set the msgMsg whenever any of the menu items is clicked
        'treats them all as one event handler
        ProbHand.BugFuncs.AddDebugComment("frmPad.MenuItemClick")
        Dim objBookmarks As AppBasic.InitalXMLConfig
        Dim strTopicCode As String
        Dim strName As String
        Dim lngItemCount As Long
        Dim strCaption As String
        Dim z As Integer
        objBookmarks = New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.LocalUserGroup, lstrDBID, "")

        With objBookmarks
            _lastBookmarkItem = CType(sender, MenuItem)
            lngItemCount = strman.Val(.GetValue("ItemCount", ""))
            ' Bookmarks are matched by menu caption. When two share a name, the lowest index wins.
            ' With no match, strTopicCode stays unset.
            For z = 0 To CInt(lngItemCount)
                strName = .GetValue("BookmarkName" & "-" & z, "")
                If strName <> "" Then
                    strCaption = Me._lastBookmarkItem.Text
                    If strCaption = strName Then
                        strTopicCode = .GetValue("Bookmarks" & "-" & z, "")
                        Exit For
                    End If
                End If
            Next z
        End With   'objBookmarks
        objBookmarks = Nothing


        '***** go do the refresh of things
        SaveCurrentRtf()
        HelpLinks.SelectTopicNode(strTopicCode, TreeView1, PadLayout.Normal)
    End Sub
    Private Sub AddBookmark(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuBookmarksAdd.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuBookmarksAdd_Click")
        Dim frmBM As RTFStand.AddBookmark

        ' A bookmark needs a selected topic. Its code and text seed the dialog.
        If TreeView1.SelectedNode Is Nothing Then
            System.Windows.Forms.MessageBox.Show(LangText.GetString("Pad_MustSelBranchBook"), AppCaption.GetCaption(""), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            Exit Sub
        End If
        'at this point have a selected node that we need to proceed to bookmark
        _selectedTopicCode = TreeView1.SelectedNode.Tag

        frmBM = New RTFStand.AddBookmark(lstrDBID, _selectedTopicCode, _iconResource.ilTreeIcons)
        With frmBM
            .Owner = Me
            .Caption = AppCaption.GetCaption("")
            .AddText = TreeView1.SelectedNode.Text
            .HelpFile = HelpLinks.HelpFilePath()
            .HelpTopic = HelpLinks.HelpContext(HelpLinks.HelpTopic._Add_Topic_Bookmark)
            Application.DoEvents()
            .ShowDialog()
        End With
        ' Rebuilt whatever the dialog result, so the menu always matches the stored bookmarks.
        RebuildBookmarksMenu()
    End Sub
    ''' <summary>
    ''' remove a bookmark
    ''' </summary>
    Private Sub RemoveBookmark(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuBookmarksRemove.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuBookmarksRemove_Click")
        Dim frmRBM As RTFStand.GenBookMarkMaint
        frmRBM = New RTFStand.GenBookMarkMaint(Me._iconResource.ilTreeIcons, lstrDBID)
        With frmRBM
            .Owner = Me
            .Caption = AppCaption.GetCaption("")
            .BookmarkType = GenBookMarkMaint.BookmarkTypes.GenTopic
            .HelpFile = HelpLinks.HelpFilePath()
            .HelpTopic = HelpLinks.HelpContext(HelpLinks.HelpTopic._Remove_Topic_Bookmark)
            Application.DoEvents()
            .ShowDialog()
        End With
        ''refresh the menu
        RebuildBookmarksMenu()
    End Sub
    Private Sub ImportRtfFile(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuFileImportRtf.Click
        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuFileImportRTF_Click")

        SetBusyCursor(Me, True)

        ' The selected node's full path is passed along with the file load; with none selected it
        ' is empty, and the text still goes into the topic shown.
        LoadFileToRtb(RichTextBoxStreamType.RichText, Editor, AppCaption.GetCaption(""), StatusBarControl, If(TreeView1.SelectedNode Is Nothing, "", TreeView1.SelectedNode.FullPath))

        SetBusyCursor(Me, False)
    End Sub
    Private Sub OnAddBookmarkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuItemAddBookmark.Click
        ' Reuses the bookmark handler with no sender, so both entry points behave the same.
        AddBookmark(Nothing, Nothing)
    End Sub
    Private Sub OnImportRtfClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuRtfImportRtf.Click
        ImportRtfFile(Nothing, Nothing)
    End Sub
    Private Sub InitStatusBar()
        'Setup and control the Progress Bar
        ProgressIndicator = New AppBasic.ProgressPanel
        _rightMostStatusPanel = New StatusBarPanel
        'add the panels to the status bar
        Me.StatusBarControl.Panels.AddRange(New AppBasic.ProgressPanel() {ProgressIndicator})
        Me.StatusBarControl.Panels.AddRange(New StatusBarPanel() {_rightMostStatusPanel})
        With ProgressIndicator
            .ForeColor = System.Drawing.SystemColors.Desktop
            .Maximum = 100
            .Minimum = 1
            .MinWidth = 100
            ' The progress panel uses OwnerDraw so it can draw its own bar.
            .Style = StatusBarPanelStyle.OwnerDraw
            .Text = ""
            .Value = 0
        End With
        _rightMostStatusPanel.MinWidth = 100
        StatusBarControl.SizingGrip = True
    End Sub

End Class
