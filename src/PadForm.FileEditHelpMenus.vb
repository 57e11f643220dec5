' Handles the pad form's File, Edit, Help and Tools menu commands, the matching context-menu items
' and the editor's key, mouse and focus events. Edit commands go to the rich text Editor when it
' is visible and otherwise to BrowserHost. Adding and deleting branches writes the Topics and
' TopicDetail tables over ADO, binding values to positional "?" markers through two shared
' helpers. SaveCurrentRtf runs before actions that change what is shown, so pending content is
' written first. The fields _viewMode, _selectedTopicCode, _lockingFlag, _isDirty and
' _suppressRefresh are shared between these handlers and decide whether a save or a reload
' happens.
Imports System.IO
Imports System.Threading
Imports AppBasic.strman
Imports ProbHand

Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the current topic first so the print dialog works from stored content. DoEvents lets
    ''' pending window messages run before the modal dialog opens, and setting Owner ties the dialog
    ''' to this form.
    ''' </summary>
    Private Sub SelectivePrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuFileSelectivePrint.Click
        BugFuncs.AddDebugComment("frmPad.mnuFileSelectivePrint_Click")
        'Force the current RichTextBox clean before printing
        SaveCurrentRtf()
        Application.DoEvents()
        Dim doSP As New SelectivePrint
        doSP.SPMode = SelectivePrint.PrintMode.Print
        doSP.Owner = Me
        doSP.ShowDialog()
    End Sub

    ''' <summary>
    ''' Cuts from the editor when it is visible, otherwise from the browser. Focus goes back to the
    ''' editor so typing continues there. The context menu and Shift+Delete also reach this handler.
    ''' </summary>
    Private Sub CutSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuEditCut.Click
        If Editor.Visible = True Then
            With Editor
                .Cut()
                .Focus()
            End With
        Else
            BrowserHost.Cut()
        End If
    End Sub

    Private Sub CopySelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuEditCopy.Click
        BugFuncs.AddDebugComment("frmPad.mnuEditCopy_Click")
        If Editor.Visible = True Then
            With Editor
                .Copy()
                .Focus()
            End With
        Else
            BrowserHost.Copy()
        End If
    End Sub

    ''' <summary>
    ''' Picks the insert path from GetClipboardKind. A bitmap goes through Editor.InsertImage with
    ''' the progress indicator. HTML is inserted as plain text. RTF replaces the selection as RTF.
    ''' Any other kind uses the control's own Paste. The toolbar is refreshed afterwards because the
    ''' content and the undo state have changed.
    ''' </summary>
    Private Sub PasteSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuEditPaste.Click
        Dim img As Bitmap
        Dim idat As System.Windows.Forms.IDataObject
        Dim pastefmt As String
        BugFuncs.AddDebugComment("frmPad.mnuEditPaste_Click")

        idat = Clipboard.GetDataObject

        If Editor.Visible = True Then
            With Editor
                pastefmt = GetClipboardKind()
                If pastefmt = "BITMAP" Then
                    img = Clipboard.GetDataObject.GetData("Bitmap")
                    Editor.InsertImage(img, ProgressIndicator)
                ElseIf pastefmt = "HTML" Then
                    ' The True argument lets the data object convert the HTML entry to text, so
                    ' markup never reaches the editor.
                    .SelectedText = idat.GetData(DataFormats.Text, True)
                ElseIf pastefmt = "RTF" Then
                    ' Setting SelectedRtf replaces the current selection while keeping the
                    ' clipboard's formatting.
                    .SelectedRtf = idat.GetData(DataFormats.Rtf).ToString
                Else
                    .Paste()
                End If
                .Focus()   'Otherwise shift-insert will not work
            End With
        Else
            BrowserHost.Paste()
        End If
        UpdateToolbarState()
    End Sub

    Private Sub SelectAllText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuEditSelectAll.Click
        If Editor.Visible = True Then
            With Editor
                .SelectAll()
                .Focus()
            End With
        Else
            BrowserHost.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Redo and Undo act only on the editor, even while the browser is shown. The toolbar is
    ''' refreshed so its buttons match the new undo and redo state.
    ''' </summary>
    Private Sub RedoEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuEditRedo.Click
        With Editor
            .Redo()
            .Focus()
        End With
        UpdateToolbarState()
    End Sub

    Private Sub UndoEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuEditUndo.Click
        With Editor
            .Undo()
            .Focus()
        End With
        UpdateToolbarState()
    End Sub

    ''' <summary>
    ''' Refreshes the toolbar and menu state when the Edit menu is selected, so its items match the
    ''' current selection before they are shown.
    ''' </summary>
    Private Sub RefreshMenuState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuEdit.Select
        UpdateToolbarState()
    End Sub

    ''' <summary>
    ''' Shift+Insert and Shift+Delete are sent through this form's own paste and cut handlers, so
    ''' that pasting uses the same format choice as the menu. e.Handled stops the RichTextBox from
    ''' also doing its built-in action.
    ''' </summary>
    Private Sub HandleTextKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Editor.KeyDown
        BugFuncs.AddDebugComment("frmPad.RichTextBox1_KeyDown")
        If e.Shift And e.KeyCode = Keys.Insert Then
            PasteSelection(Nothing, Nothing)
            e.Handled = True
        End If
        If e.Shift And e.KeyCode = Keys.Delete Then
            CutSelection(Nothing, Nothing)
            e.Handled = True
        End If
        UpdateToolbarState()
    End Sub

    Private Sub ExitClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuFileExit.Click
        'Do nothing but save if necessary
        BugFuncs.AddDebugComment("frmPad.mnuFileExit_Click")
        Close()
    End Sub

    ''' <summary>
    ''' Writes the editor's content back when focus leaves the editor.
    ''' </summary>
    Private Sub HandleTextLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Editor.Leave
        BugFuncs.AddDebugComment("frmPad.RichTextBox1_Leave")
        ' Skipped while ShowBrowser hides the editor, so that the switch does not write.
        If _isHidingEditor = False Then
            SaveCurrentRtf()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected topic after checks. It needs a selected node, refuses when the node has
    ''' children, and asks for confirmation. When exactly one content link exists, it warns first
    ''' and also removes the TopicDetail row. For example, a LinkCount of "1" adds the warning and
    ''' deletes both rows, while "2" deletes only the Topics row and leaves the shared detail in
    ''' place.
    ''' </summary>
    Private Sub DeleteBranch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuItemDelete.Click
        Dim NewCode As String
        Dim iDoContinue As Integer
        Dim strSQL As String
        Dim dcConnX As New ADODB.Connection

        BugFuncs.AddDebugComment("frmPad.mnuItemDelete_Click")
        If TreeView1.SelectedNode Is Nothing Then
            MessageBox.Show(LangText.GetString("Pad_MustSelectABranch"), gProgName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The node's Tag holds the topic code used as the database key.
        NewCode = TreeView1.SelectedNode.Tag
        Application.DoEvents()
        Cursor = Cursors.WaitCursor

        'Check if children exist first
        If HelpLinks.CountChildren(NewCode) > 0 Then
            'Reset the cursor back to default
            Cursor = Cursors.Default
            MessageBox.Show(LangText.GetString("Pad_MustDeleteChilds"), gProgName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim WarningPrefix As String = ""
        Dim LinkCount As String = HelpLinks.CountContentLinks(NewCode)
        ' A count of exactly one means no other topic shares this content, so the content itself
        ' is deleted as well.
        If CDbl(LinkCount) = 1 Then
            WarningPrefix = LangText.GetString("Pad_WarnNotLinked") & System.Environment.NewLine & System.Environment.NewLine
        End If
        'Reset the cursor back to default
        Cursor = Cursors.Default
        'Update using ADO
        iDoContinue = MessageBox.Show(WarningPrefix _
            & LangText.GetString("Pad_DoDelete"), gProgName _
            , MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If iDoContinue = DialogResult.Yes Then
            Application.DoEvents()
            Cursor = Cursors.WaitCursor
            ' A fresh connection object replaces the one created at declaration before it is
            ' opened.
            dcConnX = New ADODB.ConnectionClass
            dcConnX.Open(gstrConnectionString, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)
            strSQL = "Delete * from Topics where TopicCode = ?;"
            ExecuteForTopicCode(dcConnX, strSQL, NewCode)
            'Also delete the related TopicDetail
            If CDbl(LinkCount) = 1 Then
                strSQL = "Delete * from TopicDetail where TopicCode = ?;"
                ' The detail row is keyed by the link code from HelpLinks.GetLinkCode, not by the
                ' topic code itself.
                ExecuteForTopicCode(dcConnX, strSQL, HelpLinks.GetLinkCode(NewCode))
            End If

            ' The database rows are removed before the tree node, so a failing command leaves the
            ' node in the tree.
            dcConnX.Close()

            TreeView1.SelectedNode.Remove()
            ' GetNodeCount(True) counts the nodes in every subtree. A result of zero means the
            ' tree is empty, so the startup document is shown in place of a topic.
            If TreeView1.GetNodeCount(True) = 0 Then
                ShowStartupDocument(Nothing, Nothing)
            End If
            'Reset the cursor back to default
            Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Runs one command whose single "?" marker is bound to topicCode as an input adVarWChar of
    ''' size 255. No records are returned.
    ''' </summary>
    Private Shared Sub ExecuteForTopicCode(ByVal conn As ADODB.Connection, ByVal sql As String, ByVal topicCode As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandText = sql
        cmd.Parameters.Append(cmd.CreateParameter("TopicCode", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 255, topicCode))
        cmd.Execute()
    End Sub

    ''' <summary>
    ''' The context-menu items below only forward to the Edit menu handlers with Nothing arguments,
    ''' so both menus behave the same.
    ''' </summary>
    Private Sub CutClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuRtfCut.Click
        CutSelection(Nothing, Nothing)
    End Sub

    Private Sub UndoClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuRtfUndo.Click
        UndoEdit(Nothing, Nothing)
    End Sub

    Private Sub CopyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuRtfCopy.Click
        CopySelection(Nothing, Nothing)
    End Sub

    Private Sub PasteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuRtfPaste.Click
        PasteSelection(Nothing, Nothing)
    End Sub

    Private Sub SelectAllClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuRtfSelectAll.Click
        SelectAllText(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Clears the selection by assigning an empty SelectedText. There is no browser path, so this
    ''' does nothing while the browser is shown.
    ''' </summary>
    Private Sub DeleteSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuRtfDelete.Click
        If Editor.Visible = True Then
            With Editor
                .SelectedText = ""
                .Focus()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the help file at the contents topic index given by HelpLinks.
    ''' </summary>
    Private Sub ShowHelpContents(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpBuy.Click
        System.Windows.Forms.Help.ShowHelp(Me, HelpLinks.HelpFileName(), HelpLinks.GetHelpIndex(HelpLinks.HelpTopic.Contents))
    End Sub

    Private Sub ShowAbout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpAbout.Click
        BugFuncs.AddDebugComment("frmPad.mnuHelpAbout_Click")
        Application.DoEvents()
        Dim dosplash As New frmAbout
        With dosplash
            .Owner = Me
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' An empty template ID makes AddNewRootBranch use the default content template.
    ''' </summary>
    Private Sub AddRootBranch(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuFileNewRoot.Click
        AddNewRootBranch(System.String.Empty)
    End Sub

    ''' <summary>
    ''' Adds a top-level topic. Returns False when the title is Nothing, blank or contains "~",
    ''' before anything is written; otherwise returns True. It saves the current topic and builds a
    ''' new code, inserts a Topics row at level 1 with an empty parent and a TopicDetail row keyed
    ''' by the link code, rebuilds the tree and selects the new node.
    ''' </summary>
    Private Function AddNewRootBranch(ByVal strTemplateID As String) As Boolean
        Dim dcConnX As New ADODB.ConnectionClass
        Dim dcHead As New ADODB.RecordsetClass
        Dim NewCode As String, NewCodeL As String, SQLstmt As String
        Dim objNewDetailContent As String
        Dim strNewTitle As String

        Try
            ' Inside Try so that a Nothing argument does not stop the method at this point. The
            ' template ID is compared upper-cased from here on.
            strTemplateID = strTemplateID.ToUpper
        Catch
        End Try

        ' Success is the default. Only the early exits below change it.
        AddNewRootBranch = True
        SaveCurrentRtf()
        'first we need to insert a new entry into the database
        'and then return the ID that it is inserted with.
        Try
            Dim dialogue As AppBasic.InputBox = New AppBasic.InputBox()
            strNewTitle = dialogue.Display(LangText.GetString("Pad_EnterRootName"), gProgName, "")
            dialogue.Dispose()
            ' A Nothing or whitespace-only title stops here, before the database is touched.
            If strNewTitle Is Nothing Then
                AddNewRootBranch = False
                Exit Function
            End If

            If strNewTitle.Trim = "" Then
                AddNewRootBranch = False
                Exit Function
            End If
            ' # , @ , ~  , &  Characters cause problems when insert into msjet DB
            If InStrGet(strNewTitle, "~") > 0 Then
                MessageBox.Show(LangText.GetString("Pad_BranchCharWarn"), gProgName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                AddNewRootBranch = False
                Exit Function
            End If


            If strNewTitle.Trim <> "" Then

                Cursor = Cursors.WaitCursor


                ' Kept set while the rows are inserted and the tree is rebuilt, so the node
                ' display does not refresh from half-written data.
                _suppressRefresh = True

                ' The shared glngLastTopicNum is updated here, not just a local copy.
                glngLastTopicNum = HelpLinks.GetLastTopicNumber()
                glngLastTopicNum += 1
                ' The number is padded to seven digits. For example, a last number of 41 becomes
                ' 42 and the code becomes the prefix followed by "T0000042".
                NewCode = HelpLinks.GetNextTopicPrefix() & "T" & FormatNumberGet(glngLastTopicNum, "0000000")

                dcConnX = New ADODB.ConnectionClass
                dcConnX.Open(gstrConnectionString, "", "", ADODB.ConnectOptionEnum.adConnectUnspecified)

                Dim newSeqNum As Integer
                Try
                    ' Places the new root after the existing ones. With an increment of 10 and 3
                    ' root nodes this gives 10*3+10 = 40. If the arithmetic throws, the empty
                    ' Catch keeps whatever value newSeqNum already had, which starts at 0.
                    newSeqNum = gintMoveBranchIncr * TreeView1.GetNodeCount(False)
                    newSeqNum += gintMoveBranchIncr
                Catch
                End Try

                ' The sequence number is joined into the SQL as an integer literal. The title and
                ' the new code bind to the two markers in that order.
                SQLstmt = "INSERT INTO Topics ( [Level], Title, TopicCode, ParentTopicCode, SeqNum, InUse, ImgIdx ) Values(1, ?, ?, '', " _
                & newSeqNum & ", True,0);"
                ' Add the next entry in the root
                ExecuteWithTextParameters(dcConnX, SQLstmt, strNewTitle, NewCode)

                ' A blank template ID falls back to the default content template.
                If strTemplateID.Trim = "" Then
                    strTemplateID = AppShutdown.GetDefaultContent()
                End If
                NewCodeL = HelpLinks.GetLinkCode(NewCode)
                ' The locking text is looked up once and kept in _lockingFlag, which is both
                ' stored with the detail row and used by later saves.
                _lockingFlag = HelpLinks.GetLockingText(NewCodeL)

                Try
                    ' The detail text is set only when the template ID is non-blank. Otherwise it stays
                    ' Nothing and is bound as an empty string.
                    If strTemplateID.Trim <> "" Then objNewDetailContent = "<emaNtcatnoC></emaNtcatnoC>"
                Catch
                End Try

                SQLstmt = "INSERT INTO TopicDetail ( TopicCode, Detail, TemplateID, LockingFlag, ByteLen, Options ) " &
            "Values(?, ?, ?, ?, -1, 'Default');"
                ' Values bind in marker order: link code, detail text, strTemplateID, then
                ' _lockingFlag.
                ExecuteWithTextParameters(dcConnX, SQLstmt, NewCodeL, objNewDetailContent, strTemplateID, _lockingFlag)

                dcConnX.Close()
                'Add to Treeview
                Call HelpLinks.PopulateTree(TreeView1, _topicRecords, False, gstrSortOrder)

                BugFuncs.AddDebugComment("frmPad.AddNewRootBranch - After Pop Tree, btnNewRoot_Click")
                _suppressRefresh = False
                Cursor = Cursors.Default

                ' Blank only when the default template ID is also blank. In that case the first root
                ' is shown before moving to the new node.
                If strTemplateID = "" Then
                    If Not (_topicRecords(0).Value = "") Then
                        ' Selects and loads the first root in pad view before moving on to the new
                        ' node.
                        TreeView1.SelectedNode = TreeView1.Nodes.Item(0)
                        _viewMode = PadLayout.PAD
                        OnTreeViewAfterSelect(Nothing, Nothing)
                    End If
                    Call HelpLinks.LooptoNode(NewCode, Me.TreeView1, _viewMode)
                Else
                    ' With a template, moves to the new node first and then loads it in pad view.
                    Call HelpLinks.LooptoNode(NewCode, Me.TreeView1, _viewMode)
                    _viewMode = PadLayout.PAD
                    OnTreeViewAfterSelect(Nothing, Nothing)
                End If
            End If
        Finally
            ' Restores the cursor on every exit, including the early Exit Function paths.
            Cursor = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Binds each value, in order, to the next "?" marker. Nothing becomes an empty string. A text
    ''' longer than 255 characters is bound as adLongVarWChar. The size is at least 1, so an empty
    ''' text still gets a valid size. For example, a 300-character detail binds as adLongVarWChar
    ''' with size 300, and an empty one as adVarWChar with size 1.
    ''' </summary>
    Private Shared Sub ExecuteWithTextParameters(ByVal conn As ADODB.Connection, ByVal sql As String, ByVal ParamArray values() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandText = sql
        For Each v As String In values
            Dim text As String = If(v, "")
            Dim kind As ADODB.DataTypeEnum = If(text.Length > 255, ADODB.DataTypeEnum.adLongVarWChar, ADODB.DataTypeEnum.adVarWChar)
            cmd.Parameters.Append(cmd.CreateParameter(, kind, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, text.Length), text))
        Next
        cmd.Execute()
    End Sub

    ''' <summary>
    ''' Opens the help file at the index topic.
    ''' </summary>
    Private Sub ShowHelpIndex(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpGettingStarted.Click
        System.Windows.Forms.Help.ShowHelp(Me, HelpLinks.HelpFileName(), HelpLinks.GetHelpIndex(HelpLinks.HelpTopic.Index))
    End Sub

    ''' <summary>
    ''' Clears the topic selection and shows the startup HTML in the browser. Resource files that
    ''' are missing from the startup folder are first extracted from the IPTemplates assembly. The
    ''' main HTML is rewritten when IsFileOutOfDate reports a difference from the embedded copy. The
    ''' mode is set to STARTUP afterwards.
    ''' </summary>
    Private Sub ShowStartupDocument(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpStartup.Click

        BugFuncs.AddDebugComment("frmPad.mnuHelpStartup_Click")

        Cursor = Cursors.WaitCursor
        SaveCurrentRtf()
        ' With no node and an empty topic code, later calls to SaveCurrentRtf write nothing while
        ' the startup page is shown.
        TreeView1.SelectedNode = Nothing
        _selectedTopicCode = ""
        _lockingFlag = ""

        'Copy under the startup folder.
        'However first we need to call again into our template resource DLL
        Dim templateasm As System.Reflection.Assembly
        Dim i As Integer
        Dim targetPath As String
        Dim templatefilelist() As String
        Dim sr As StreamReader
        Dim s As Stream
        Dim IPTemp As New IPTemplates._main

        'now load the DLL resource
        templateasm = System.Reflection.Assembly.Load("IPTemplates")
        ' StartupFiles fills the array with the names of the files to extract.
        IPTemp.StartupFiles(templatefilelist)

        For i = 0 To templatefilelist.GetUpperBound(0)
            If File.Exists(Application.StartupPath & "\" & templatefilelist(i)) = False Then
                ' Empty entries in the list are skipped. Files that already exist are never
                ' overwritten.
                If templatefilelist(i) <> "" Then
                    ' Resource names are the assembly name, a dot and the file name.
                    s = templateasm.GetManifestResourceStream("IPTemplates." & templatefilelist(i))
                    targetPath = Application.StartupPath & "\" & templatefilelist(i)
                    ' Chooses by the last four characters in upper case. For example, "logo.bmp"
                    ' gives ".BMP". A bitmap is decoded and saved again as BMP; anything else is
                    ' copied as text.
                    Select Case RightGet(templatefilelist(i), 4).ToUpper
                        Case ".BMP"
                            Dim bm As Bitmap = New Bitmap(s)
                            bm.Save(targetPath, System.Drawing.Imaging.ImageFormat.Bmp)
                            bm.Dispose()
                            s.Close()
                        Case Else
                            ' Text is read as ISO-8859-1. The StreamWriter uses its default UTF-8
                            ' encoding, and WriteLine adds a line break at the end.
                            Dim fs1a As StreamReader = New StreamReader(s, System.Text.Encoding.GetEncoding("ISO-8859-1"))
                            Dim fs2a As StreamWriter = New StreamWriter(targetPath)
                            Dim s1 As String = fs1a.ReadToEnd
                            fs2a.WriteLine(s1)
                            fs1a.Close()
                            fs2a.Close()
                    End Select
                End If
            End If
        Next

        'now for the main doc
        Dim strStartupHTMLFile As String
        strStartupHTMLFile = IPTemp.GetStartupHTMLName()
        s = templateasm.GetManifestResourceStream("IPTemplates." & strStartupHTMLFile)
        sr = New StreamReader(s, System.Text.Encoding.GetEncoding("ISO-8859-1"))
        ' The existing file is compared against the length of the embedded resource stream.
        If IsFileOutOfDate(Application.StartupPath & "\" & strStartupHTMLFile, sr.BaseStream.Length) = True Then
            'if the file is different in some way to the internal, write if the user authorized. 
            targetPath = Application.StartupPath & "\" & strStartupHTMLFile
            Dim fs15 As StreamWriter
            fs15 = New StreamWriter(targetPath)
            Dim s15 As String = sr.ReadToEnd
            fs15.WriteLine(s15)
            fs15.Close()
        End If
        sr.Close()
        BrowserHost.Navigate(Application.StartupPath & "\" & strStartupHTMLFile)

        ShowBrowser()
        ' Spelling is disabled because the content is in the browser, not the editor.
        ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Spelling", FontToolbarButton.None)).Enabled = False
        ' STARTUP mode makes SaveCurrentRtf skip saving and makes RefreshGeneralSettings show this
        ' document again.
        _viewMode = PadLayout.STARTUP
        StatusBarControl.Panels(0).Text = LangText.GetString("Pad_Viewing") & " - Startup Document"
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' LicenseSectionSkip is set only when the program name has no "TRIAL" in it, in any case. A
    ''' German UI culture gets German text. The page settings go into the dialog and are read back
    ''' afterwards, so changes made there are kept in m_PageSettings.
    ''' </summary>
    Private Sub ShowLicense(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpLicense.Click
        BugFuncs.AddDebugComment("frmPad.mnuHelpLicense_Click")
        Dim dolic As New AppBasic.LicenceBox
        With dolic
            .FormIcon = Icon
            If InStrGet(gProgName.ToUpper, "TRIAL") = 0 Then
                Select Case Thread.CurrentThread.CurrentUICulture.TwoLetterISOLanguageName()
                    Case "de"
                        .LicenseSectionSkip = ", auszuleihen"
                    Case Else
                        .LicenseSectionSkip = "loan, copy, "
                End Select
            End If
            .ProdName = gProgName.ToUpper
            .SetPageSettings = m_PageSettings
            .Owner = Me
            Application.DoEvents()
            .ShowDialog()
            m_PageSettings = .SetPageSettings
        End With
    End Sub

    Private Sub ShowSupportHelp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpSupport.Click
        ' Opens the help file at the FindNodes topic.
        System.Windows.Forms.Help.ShowHelp(Me, HelpLinks.HelpFileName(), HelpLinks.GetHelpIndex(HelpLinks.HelpTopic.FindNodes))
    End Sub

    ''' <summary>
    ''' Browser content raises none of the editor's key or mouse events, so on each timer tick the
    ''' toolbar is refreshed while a topic is shown in the browser.
    ''' </summary>
    Private Sub UpdateEditState(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timer.Tick
        If _viewMode = PadLayout.PAD And BrowserHost.Visible = True Then
            UpdateToolbarState()
        End If
    End Sub

    ''' <summary>
    ''' Quits silently when more than one instance is running. After the dialog closes, the form
    ''' closes if the update check asks for a restart.
    ''' </summary>
    Private Sub CheckForUpdates(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpCheckForUpdates.Click
        'check for multiple instances
        BugFuncs.AddDebugComment("frmPad.mnuHelpCFU_Click")
        Application.DoEvents()
        If AppBasic.apphealth.hasMultipleInstances(gProgName, "") = True Then Exit Sub
        Application.DoEvents()
        Dim dosplash As New AppBasic.frmCFU
        With dosplash
            .Caption = gProgName
            .FormIcon = Icon
            .strManifestSite(gstrManifestSite)
            .Owner = Me
            .ShowDialog()
        End With
        If AppBasic.apphealth.gbooNeedToRestartProgAfterCFU = True Then Me.Close()
    End Sub

    Private Sub ResetViewMode(ByVal sender As Object, ByVal e As EventArgs) Handles TreeView1.Click
        ' Clicking the tree puts the form back in pad view, so saves and refreshes treat the
        ' selection as a topic again.
        _viewMode = PadLayout.PAD
    End Sub

    ''' <summary>
    ''' Saves only in pad view with a topic code set. When the editor is visible and unchanged,
    ''' nothing is written. Browser-shown content is always written back. With no code, _lockingFlag is
    ''' cleared.
    ''' </summary>
    Private Sub SaveCurrentRtf()
        If _viewMode = PadLayout.PAD Then
            If _selectedTopicCode <> "" Then
                Me.Cursor = Cursors.WaitCursor

                If Not (TreeView1.SelectedNode Is Nothing) Then
                    ' Re-reads the code from the selected node in case the selection changed since
                    ' it was stored.
                    _selectedTopicCode = TreeView1.SelectedNode.Tag 'In case of a change
                End If
                BugFuncs.AddDebugComment("frmPad.UpdateRTFToDB - " & _selectedTopicCode)
                ' A clean, visible editor has nothing new to save. When the browser is showing,
                ' its content is always written back.
                If Editor.Visible = True And _isDirty = False Then
                    'Do nothing
                Else
                    ' Writes under the link code, passing the locking flag and the last field data
                    ' along with both controls.
                    HelpLinks.UpdateRTFToDB(HelpLinks.GetLinkCode(_selectedTopicCode), Editor, BrowserHost, _lockingFlag, _lastFieldData)
                End If
                Cursor = Cursors.Default
            Else
                _selectedTopicCode = ""
                _lockingFlag = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releasing the mouse can change the selection, so the toolbar is brought in line with it.
    ''' </summary>
    Private Sub HandleTextMouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Editor.MouseUp
        BugFuncs.AddDebugComment("frmPad.RichTextBox1_MouseUp")
        UpdateToolbarState()
    End Sub

    Private Sub ShowTipOfDay(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpTipOfDay.Click
        BugFuncs.AddDebugComment("frmPad.mnuHelpTipDay_Click")
        Application.DoEvents()
        ShowTipOfTheDay(True)
    End Sub

    Private Sub ShowOptions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuToolsOptions.Click
        BugFuncs.AddDebugComment("frmPad.mnuToolsOptions_Click")
        ' Takes the code from the selected node before saving, so the right topic is written.
        If _viewMode = PadLayout.PAD AndAlso TreeView1.SelectedNode IsNot Nothing Then
            _selectedTopicCode = TreeView1.SelectedNode.Tag 'In case of a change
        End If

        'the following will inhibit the HTML display for the node before ancilary actions complete
        _suppressRefresh = True
        ' Saves the current topic before the dialog, because the settings it changes lead to a
        ' full reload afterwards.
        SaveCurrentRtf()
        Application.DoEvents()
        Dim doOptions As New options
        With doOptions
            .Owner = Me
            .ShowDialog()
        End With
        Application.DoEvents()
        RefreshGeneralSettings()
        _suppressRefresh = False
    End Sub

    ''' <summary>
    ''' Reloads the base XML settings, applies the fonts and rebuilds the tree. It then shows the
    ''' current view again by _viewMode. In PAD it reloads the selected topic. HELP, LICENSE and
    ''' STARTUP re-run their own handlers, so LICENSE opens the license dialog again.
    ''' </summary>
    Public Sub RefreshGeneralSettings()

        BugFuncs.AddDebugComment("frmPad.RefreshGeneralSettings")
        Dim PadSettings As New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.Base, "", "")
        ApplyFonts(PadSettings)

        Call HelpLinks.PopulateTree(TreeView1, _topicRecords, False, gstrSortOrder)

        Select Case _viewMode
            Case PadLayout.PAD
                HelpLinks.LooptoNode(_selectedTopicCode, Me.TreeView1, _viewMode)

                Dim lstrFieldData As String = ""
                Dim lstrTemplateFile As String = ""
                Dim llngNodeLevel As Integer = -1
                Dim lbooProgramTemplate As Boolean
                ' UpdateDBToRTFB loads the topic into the editor or browser, fills the out values
                ' and returns the locking flag. _isDirty is cleared because the content was just
                ' loaded.
                _lockingFlag = HelpLinks.UpdateDBToRTFB(HelpLinks.GetLinkCode(_selectedTopicCode), Editor, BrowserHost, Me, lstrTemplateFile, lbooProgramTemplate, lstrFieldData, llngNodeLevel)
                _isDirty = False
                ' A non-empty template file means the topic is shown in the browser instead of the
                ' editor.
                If lstrTemplateFile <> "" Then
                    ' Pending field data is replaced only by a non-empty value, so an empty result
                    ' keeps the earlier one.
                    If lstrFieldData <> "" Then _pendingFieldData = lstrFieldData
                    AppShutdown.ShowInBrowserWindow(lstrTemplateFile, BrowserHost, lbooProgramTemplate)
                    _viewMode = PadLayout.PAD
                End If
            Case PadLayout.HELP
                ShowHelpIndex(Nothing, Nothing)
            Case PadLayout.LICENSE
                ShowLicense(Nothing, Nothing)
            Case PadLayout.STARTUP
                ShowStartupDocument(Nothing, Nothing)
        End Select
    End Sub

#Region "Designer Items"

#End Region

End Class
