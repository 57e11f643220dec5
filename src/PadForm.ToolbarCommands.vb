' Routes clicks from a four-band coolbar and from the menus to the pad form's editing, tree,
' formatting and search actions on its rich-text editor and topic tree. Toolbar clicks are
' dispatched first by band index and then by the button's Tag string, and toolbar state is
' refreshed afterwards. A search turns button 5 of band 3 into a cancel button, fills a results
' dialog from title and content searches, and loads any topic picked there before the button is
' put back. Formatting and insert items, and word wrap, act only while the editor is visible and
' the view mode is Normal. Loading a topic records the locking flag returned by HelpLinks, clears
' _isDirty and returns the view to Normal.
Imports System.Web
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports AppBasic.apphealth
Imports RTFStand
Imports System.Resources
Imports WinOnly.RTBFuncs
Imports WinOnly.DebugHand
Imports ProbHand.BugFuncs


Partial Friend Class PadForm
    Inherits Form

    ''' <summary>
    ''' bandIndex picks the band, and the Tag string picks the command within it. A tag that matches
    ''' no Case does nothing, but UpdateToolbarState still runs at the end.
    ''' </summary>
    Private Sub DispatchToolBarButton(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs, ByVal bandIndex As Integer) Handles ToolCoolbar.ButtonClick
        AddDebugComment("frmPad.ToolBar1_ButtonClick " & e.Button.Tag)
        Select Case bandIndex

            ' Band 0 holds file and edit commands. The handlers are called with Nothing for sender
            ' and event args, so they must not depend on either.
            Case 0
                Select Case e.Button.Tag
                    Case "Print"
                        OnFilePrintClick(Nothing, Nothing)
                    Case "New Root"
                        AddNewRootBranch("")
                    Case "New Sub Branch"
                        AddBranch("")
                    Case "Cut"
                        CutSelection(Nothing, Nothing)
                    Case "Copy"
                        CopySelection(Nothing, Nothing)
                    Case "Paste"
                        PasteSelection(Nothing, Nothing)
                    Case "Undo"
                        UndoEdit(Nothing, Nothing)
                    Case "Redo"
                        RedoEdit(Nothing, Nothing)
                    Case "Spelling"
                        OnSpellingClick(Nothing, Nothing)
                    Case "Insert Graphic"
                        InsertGraphic(Nothing, Nothing)
                    Case "Page Colour"
                        ChangePageColour(Nothing, Nothing)
                    Case "Rapid Entry"
                        DoRapidEntry("")
                End Select

            ' Band 1 holds the tree commands that move, expand and collapse branches.
            Case 1
                Select Case e.Button.Tag
                    Case "Branch Properties"
                        ShowBranchProperties(Nothing, Nothing)
                    Case "Move Up"
                        OnMoveBranchUpClick(Nothing, Nothing)
                    Case "Move Down"
                        OnMoveBranchDownClick(Nothing, Nothing)
                    Case "Move Top"
                        OnMoveTopicToTopClick(Nothing, Nothing)
                    Case "Move Bottom"
                        OnMoveTopicToBottomClick(Nothing, Nothing)
                    Case "Expand"
                        ExpandAllBranches(Nothing, Nothing)
                    Case "Collapse"
                        CollapseAllBranches(Nothing, Nothing)
                End Select

            ' Band 2 holds the text formatting commands, each applied to the editor's current
            ' selection.
            Case 2
                Select Case e.Button.Tag
                    Case "Font Bold"
                        ApplyFontStyle(FontStyle.Bold, Nothing, 0)
                    Case "Font Italics"
                        ApplyFontStyle(FontStyle.Italic, Nothing, 0)
                    Case "Font Underlined"
                        ApplyFontStyle(FontStyle.Underline, Nothing, 0)
                    Case "Font Colour"
                        ' The dialog's result is not checked. Because the dialog starts from the
                        ' selection's colour, a cancel writes that same colour back.
                        With ColorPickerDialog
                            .Color = Editor.SelectionColor
                            .ShowDialog()
                            Editor.SelectionColor = .Color
                        End With
                    Case "Highlight"
                        ' Sets _highlightColor as the background of the editor's selection through
                        ' the SCF_SELECTION flag.
                        SelectionBackColor(_secondaryEditor, _highlightColor, CHARFORMATRANGE.SCF_SELECTION, Editor)
                    Case "Align Left"
                        ' Focus is called after each alignment change so typing continues in the
                        ' editor instead of on the toolbar.
                        Editor.SelectionAlignment = HorizontalAlignment.Left
                        Editor.Focus()
                    Case "Align Centre"
                        Editor.SelectionAlignment = HorizontalAlignment.Center
                        Editor.Focus()
                    Case "Align Right"
                        Editor.SelectionAlignment = HorizontalAlignment.Right
                        Editor.Focus()
                    Case "Font style"
                        OnRtfFontClick(Nothing, Nothing)
                    Case "Bullets"
                        ToggleBullets(Nothing, Nothing)
                    Case "Word Wrap"
                        ToggleWordWrap(Nothing, Nothing)
                End Select

            Case 3
                Select Case e.Button.Tag

                    ' A click during a search reaches this branch because PerformSearch switched
                    ' the tag. The button's caption is restored by PerformSearch when its searches
                    ' return. The shared gintThreadEnd is set to 1 here, while PerformSearch sets
                    ' it to 2.
                    Case "CancelSearch"
                        Me.ToolCoolbar.Bands(3).Buttons(5).Tag = "Search"
                        gintThreadEnd = 1
                        _searchComboBox.Enabled = True
                    Case "Search"
                        PerformSearch()
                End Select

        End Select
        ' Runs after every band and tag, including ones that matched nothing.
        UpdateToolbarState()
    End Sub
    ''' <summary>
    ''' Also handles the Find Topic menu click. When _searchBox.ButtonClick returns False, nothing
    ''' is changed and no search runs.
    ''' </summary>
    Private Sub PerformSearch() Handles _menuEditFindTopic.Click
        If _searchBox.ButtonClick(_searchComboBox) = False Then Exit Sub

        ' The caption is saved so it can be restored at the end. The tag is switched to
        ' CancelSearch so a second click on the same button goes to the cancel branch of the
        ' dispatcher.
        Dim strText As String = Me.ToolCoolbar.Bands(3).Buttons(5).Text
        Me.ToolCoolbar.Bands(3).Buttons(5).Text = StandTextResources.GetString("StandText_Cancel")
        Me.ToolCoolbar.Bands(3).Buttons(5).Tag = "CancelSearch"
        _searchComboBox.Enabled = False
        ' The form stays busy for both searches and is released before the results dialog opens.
        Busy(Me, True)

        Dim oFinding As New Finding
        Dim oFindResults As New FindResults

        ' get Title searches and content searches
        oFinding.TitleSearch(oFindResults.TreeView1, _searchComboBox.Text)
        ' The content search reports progress through ProgressIndicator and adds to the same
        ' results tree as the title search.
        oFinding.DetailsSearch(oFindResults.TreeView1, Me.ProgressIndicator, _searchComboBox.Text)

        ' Set once both searches have returned, whether or not a cancel was requested.
        gintThreadEnd = 2

        Busy(Me, False)

        ' The dialog gets the main tree as well as its owner. DoEvents lets pending window
        ' messages run before the modal dialog blocks.
        oFindResults.Owner = Me
        oFindResults.MainTree = Me.TreeView1
        Application.DoEvents()
        oFindResults.ShowDialog()

        ' An empty SelectedTopicCode means the dialog closed without a pick, and only the button
        ' is restored.
        If oFindResults.SelectedTopicCode <> "" Then
            ' The current topic is saved before another is loaded so its edits are kept.
            ' SelectTopicNode must leave a node selected, because SelectedNode.Tag is read
            ' straight after it.
            SaveCurrentRtf()
            _viewMode = PadLayout.Normal
            HelpLinks.SelectTopicNode(oFindResults.SelectedTopicCode, Me.TreeView1, PadLayout.Normal)
            _selectedTopicCode = Me.TreeView1.SelectedNode.Tag
            Dim strDocument, strFieldData As String
            Dim bolProgramTemplate As Boolean
            ' UpdateDBToRTFB returns the locking flag and fills the document, template flag and
            ' field data through its ByRef arguments. _isDirty is cleared because the editor now
            ' holds freshly loaded content.
            Me._lockingFlag = HelpLinks.UpdateDBToRTFB(HelpLinks.GetLinkCode(_selectedTopicCode), Me.Editor, Me.BrowserHost, Me, strDocument, bolProgramTemplate, strFieldData, -1)
            _isDirty = False
            ' A non-empty document is shown in BrowserHost. Its program-template flag is passed
            ' through unchanged.
            If strDocument <> "" Then
                ' Field data is kept only when some was returned. None leaves the previous
                ' value.
                If strFieldData <> "" Then _pendingFieldData = strFieldData
                AppShutdown.ShowInBrowserWindow(strDocument, Me.BrowserHost, bolProgramTemplate)
                _viewMode = PadLayout.Normal
            End If
        End If

        ' Drops this method's reference to the closed dialog.
        oFindResults = Nothing

        ' The caption, tag and combo box are restored whether or not a topic was picked.
        Me.ToolCoolbar.Bands(3).Buttons(5).Text = strText
        Me.ToolCoolbar.Bands(3).Buttons(5).Tag = "Search"
        _searchComboBox.Enabled = True


    End Sub
    ''' <summary>
    ''' The menu check is flipped and then used as the band's visibility, so item and band stay in
    ''' step. Menu items 1 to 4 drive bands 0 to 3 in the same way.
    ''' </summary>
    Private Sub ToggleBand0Visible(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuViewToolbar1.Click
        Me._menuViewToolbar1.Checked = Not Me._menuViewToolbar1.Checked
        Me.ToolCoolbar.Bands(0).Visible = Me._menuViewToolbar1.Checked
        Me.ToolCoolbar.Invalidate()
    End Sub

    Private Sub ToggleBand1Visible(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuViewToolbar2.Click
        Me._menuViewToolbar2.Checked = Not Me._menuViewToolbar2.Checked
        Me.ToolCoolbar.Bands(1).Visible = Me._menuViewToolbar2.Checked
        Me.ToolCoolbar.Invalidate()
    End Sub

    Private Sub ToggleBand2Visible(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuViewToolbar3.Click
        Me._menuViewToolbar3.Checked = Not Me._menuViewToolbar3.Checked
        Me.ToolCoolbar.Bands(2).Visible = Me._menuViewToolbar3.Checked
        Me.ToolCoolbar.Invalidate()
    End Sub

    Private Sub ToggleBand3Visible(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuViewToolbar4.Click
        Me._menuViewToolbar4.Checked = Not Me._menuViewToolbar4.Checked
        Me.ToolCoolbar.Bands(3).Visible = Me._menuViewToolbar4.Checked

        Me.ToolCoolbar.Invalidate()
    End Sub
    ''' <summary>
    ''' Puts the bands back in their default positions and repaints the coolbar.
    ''' </summary>
    Private Sub ResetBandLayout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuViewToolbarReset.Click
        Me.ToolCoolbar.ResetBandPositions()
        Me.ToolCoolbar.Invalidate()
    End Sub
    ''' <summary>
    ''' Format items are enabled only while the editor is visible and the view mode is Normal, and
    ''' this is re-evaluated each time the menu opens.
    ''' </summary>
    Private Sub UpdateFormatMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuFormat.Popup
        Dim blnEnable As Boolean
        If Me.Editor.Visible And Me._viewMode = PadLayout.Normal Then blnEnable = True Else blnEnable = False
        Me.FormatFont.Enabled = blnEnable
        Me.FormatBackground.Enabled = blnEnable
        Me.FormatChangeCase.Enabled = blnEnable
        Me.FormatChangeCaseUpper.Enabled = blnEnable
        Me.FormatChangeCaseLower.Enabled = blnEnable
        Me.FormatChangeCaseProper.Enabled = blnEnable
    End Sub
    ''' <summary>
    ''' Insert items follow the same rule as the Format menu: editor visible and view mode Normal.
    ''' </summary>
    Private Sub UpdateInsertMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuInsert.Popup
        Dim blnEnable As Boolean
        If Me.Editor.Visible And Me._viewMode = PadLayout.Normal Then blnEnable = True Else blnEnable = False

        Me.InsertDateTime.Enabled = blnEnable
        Me.InsertSymbol.Enabled = blnEnable
        Me.InsertBullets.Enabled = blnEnable
        Me.InsertGraphics.Enabled = blnEnable
        Me.InsertLinkToFile.Enabled = blnEnable
        Me.InsertHyperlink.Enabled = blnEnable
        Me.InsertQuickLink.Enabled = blnEnable
    End Sub
    ''' <summary>
    ''' Check marks are read from the fields each time the menu opens, so a change made from the
    ''' toolbar shows up too.
    ''' </summary>
    Private Sub UpdateViewMenu(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuView.Popup
        ' _menuViewWordWrap carries the word-wrap check state. Its click is handled by ToggleWordWrap.
        Me._menuViewWordWrap.Checked = _documentWordWrap
        Me.ViewAlwaysOnTop.Checked = Me._alwaysOnTop

        Dim blnEnable As Boolean
        If Me.Editor.Visible And Me._viewMode = PadLayout.Normal Then blnEnable = True Else blnEnable = False
        Me._menuViewWordWrap.Enabled = blnEnable
    End Sub
    ''' <summary>
    ''' The guard is needed even though the menu item is disabled outside Normal mode. The Word Wrap
    ''' toolbar button calls this method directly and would otherwise get through.
    ''' </summary>
    Private Sub ToggleWordWrap(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuViewWordWrap.Click
        If Me.Editor.Visible And Me._viewMode = PadLayout.Normal Then
            If _documentWordWrap Then _documentWordWrap = False Else _documentWordWrap = True
            SetWordWrap(Me.Editor, _documentWordWrap)
        End If
    End Sub
    ''' <summary>
    ''' Flips the field and applies the new value to the window, so the field always holds the
    ''' current state.
    ''' </summary>
    Private Sub ToggleAlwaysOnTop(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewAlwaysOnTop.Click
        _alwaysOnTop = Not _alwaysOnTop
        WinOnly.WinOnly.AlwaysOnTop(Me, _alwaysOnTop)
    End Sub

    ''' <summary>
    ''' Each insert dialog is owned by the form and shown modally. An empty return means nothing was
    ''' chosen. Any other return replaces the current selection, or is inserted at the caret when
    ''' nothing is selected.
    ''' </summary>
    Private Sub InsertDateAndTime(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertDateTime.Click
        Application.DoEvents()
        Dim oDateTime As New RTFStand.DateAndTime
        oDateTime.Owner = Me
        oDateTime.ShowDialog()
        If oDateTime.ReturnDate <> "" Then Me.Editor.SelectedText = oDateTime.ReturnDate
    End Sub

    Private Sub InsertSymbolCharacter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertSymbol.Click
        Application.DoEvents()
        Dim oSymbol As New RTFStand.Symbol
        oSymbol.Owner = Me
        oSymbol.ShowDialog()
        If oSymbol.ReturnChar <> "" Then
            ' The symbol's font is set before the character is inserted so the character takes
            ' that font. It keeps the current size (the editor's own where the selection spans
            ' several fonts), and the style is forced to Regular.
            Me.Editor.SelectionFont = New Font(oSymbol.ReturnFont, If(Me.Editor.SelectionFont, Me.Editor.Font).Size, FontStyle.Regular)
            Me.Editor.SelectedText = oSymbol.ReturnChar
        End If
    End Sub

    ''' <summary>
    ''' Toggles the bullet state of the selected paragraphs.
    ''' </summary>
    Private Sub ToggleBullets(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertBullets.Click
        If Me.Editor.SelectionBullet Then Me.Editor.SelectionBullet = False Else Me.Editor.SelectionBullet = True
    End Sub
    ''' <summary>
    ''' The dialog's result is not checked. A cancel leaves FileName empty, and the method exits at
    ''' the next test.
    ''' </summary>
    Private Sub InsertGraphic(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertGraphics.Click
        AddDebugComment("frmPad.mnuInsertGraphics_Click")

        Application.DoEvents()
        Dim strFileName As String
        With New OpenFileDialog
            .Filter = LangText.GetString("Pad_GraphicFilter")
            .ShowDialog()
            strFileName = .FileName
        End With

        If strFileName = "" Then Exit Sub

        Dim filStream As FileStream = Nothing
        Try

            ' Any failure while opening, decoding or inserting goes to the Catch block. There the
            ' stream is closed and the busy cursor cleared before the error message is shown.
            Me.SetBusyCursor(Me, True)
            filStream = New FileStream(strFileName, FileMode.Open, FileAccess.Read)
            Dim PicToPaste As New Bitmap(filStream)
            filStream.Close()
            Me.Editor.InsertImage(PicToPaste, Me.ProgressIndicator)
            Me.SetBusyCursor(Me, False)
        Catch
            If filStream IsNot Nothing Then filStream.Close()
            Me.SetBusyCursor(Me, False)
            ' The [CR2] marker in the localized text becomes a blank line between the message's
            ' parts.
            MessageBox.Show(LangText.GetString("Pad_ImageError").Replace("[CR2]", System.Environment.NewLine & System.Environment.NewLine), AppCaption.GetCaption(""), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Reached after both a successful insert and an error.
        UpdateToolbarState()
    End Sub

    ''' <summary>
    ''' Uses the same owned-dialog pattern as date and time. The returned link text is inserted as
    ''' plain text.
    ''' </summary>
    Private Sub InsertFileLink(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertLinkToFile.Click
        Application.DoEvents()
        Dim oLinkToFile As New RTFStand.LinkToFile
        oLinkToFile.Owner = Me
        oLinkToFile.ShowDialog()
        If oLinkToFile.ReturnFile <> "" Then Me.Editor.SelectedText = oLinkToFile.ReturnFile
    End Sub

    Private Sub InsertUrlLink(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertHyperlink.Click
        Application.DoEvents()
        Dim oInsertURL As New RTFStand.InsertUrl
        oInsertURL.Owner = Me
        oInsertURL.ShowDialog()
        If oInsertURL.ReturnURL <> "" Then Me.Editor.SelectedText = oInsertURL.ReturnURL
    End Sub

    ''' <summary>
    ''' Opens InsertTextDialog rather than an RTFStand dialog. Its non-empty text replaces the
    ''' selection.
    ''' </summary>
    Private Sub InsertTextItem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertQuickLink.Click
        Application.DoEvents()
        Dim oInsertText As New InsertTextDialog
        oInsertText.Owner = Me
        oInsertText.ShowDialog()
        If oInsertText.ReturnText <> "" Then Me.Editor.SelectedText = oInsertText.ReturnText
    End Sub

    ''' <summary>
    ''' The menu path to the same font dialog that the Font style toolbar button opens.
    ''' </summary>
    Private Sub OpenFontStyle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatFont.Click
        OnRtfFontClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The starting colour is kept so that _isDirty is set only on a real change. For example,
    ''' starting at White and choosing White, or cancelling, leaves the topic clean.
    ''' </summary>
    Private Sub ChangePageColour(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatBackground.Click
        Application.DoEvents()
        Dim ColorStartBackColor As Color
        With ColorPickerDialog
            ColorStartBackColor = Me.Editor.BackColor
            .Color = Me.Editor.BackColor
            Application.DoEvents()
            .ShowDialog()
            Me.Editor.BackColor = .Color
            If .Color <> ColorStartBackColor Then
                Me._isDirty = True
            End If
        End With
    End Sub
    ''' <summary>
    ''' All four case commands go through GeneralRTFUI.CaseChange and differ only in the CaseType
    ''' they pass. The editor and _secondaryEditor are passed each time.
    ''' </summary>
    Private Sub ApplyUpperCase(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormatChangeCaseUpper.Click
        Application.DoEvents()
        GeneralRTFUI.CaseChange(Me.Editor, GeneralRTFUI.CaseType.Uppercase, _secondaryEditor)
    End Sub

    Private Sub ApplyLowerCase(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormatChangeCaseLower.Click
        Application.DoEvents()
        GeneralRTFUI.CaseChange(Me.Editor, GeneralRTFUI.CaseType.Lowercase, _secondaryEditor)
    End Sub

    Private Sub ApplyTitleCase(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormatChangeCaseProper.Click
        Application.DoEvents()
        GeneralRTFUI.CaseChange(Me.Editor, GeneralRTFUI.CaseType.Capitalise, _secondaryEditor)
    End Sub

    Private Sub ApplySentenceCase(ByVal sender As Object, ByVal e As System.EventArgs) Handles FormatChangeCaseToggle.Click
        Application.DoEvents()
        GeneralRTFUI.CaseChange(Me.Editor, GeneralRTFUI.CaseType.SentenceCase, _secondaryEditor)
    End Sub

    ''' <summary>
    ''' The current topic is saved first so the export reads the latest edits. The dialog is set to
    ''' export mode and scoped to the current section.
    ''' </summary>
    Private Sub ExportText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileExportTxt.Click
        AddDebugComment("frmPad.mnuFileExportTXT_Click")

        SaveCurrentRtf()
        Application.DoEvents()
        Dim oSelectivePrint As New SelectivePrint
        oSelectivePrint.Scope = SelectivePrint.PrintScope.PrintCurrentSection
        oSelectivePrint.SPMode = SelectivePrint.PrintMode.Export
        oSelectivePrint.Owner = Me
        oSelectivePrint.ShowDialog()
    End Sub

    Private Sub ImportText(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileImportTxt.Click
        AddDebugComment("frmPad.mnuFileImportTXT_Click")

        ' The busy cursor covers the whole load and is cleared when LoadFileToRtb returns.
        Me.SetBusyCursor(Me, True)
        ' The selected node's path is passed along; with none selected (a click on the tree's empty
        ' space) it is empty, and the text still goes into the topic shown.
        GeneralRTFUI.LoadFileToRtb(RichTextBoxStreamType.PlainText, Me.Editor, AppCaption.GetCaption(""), Me.StatusBarControl, If(TreeView1.SelectedNode Is Nothing, "", TreeView1.SelectedNode.FullPath))
        Me.SetBusyCursor(Me, False)
    End Sub


    ''' <summary>
    ''' Any key clears the placeholder text before the key takes effect, so typed text replaces it.
    ''' Pressing Enter while the placeholder shows therefore searches an empty text, and
    ''' _searchBox.ButtonClick decides whether that search goes ahead.
    ''' </summary>
    Private Sub SearchKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _searchComboBox.KeyDown
        If _searchComboBox.Text = _searchBox.DefaultText Then _searchComboBox.Text = ""

        If e.KeyCode = Keys.Enter Then PerformSearch()
    End Sub

    ''' <summary>
    ''' The whole form is always repainted. In read-only mode the coolbar and its four bands are
    ''' skipped.
    ''' </summary>
    Private Sub RefreshLayout(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Invalidate()
        If _isReadOnly Then Exit Sub
        Me.ToolCoolbar.Invalidate()
        Me.ToolCoolbar.Bands(0).Invalidate()
        Me.ToolCoolbar.Bands(1).Invalidate()
        Me.ToolCoolbar.Bands(2).Invalidate()
        Me.ToolCoolbar.Bands(3).Invalidate()
    End Sub

    Private Sub TreeKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyDown
        ' Enter loads a topic only in ViewingFile mode and only while refreshes are not
        ' suppressed. Other keys keep their default tree behaviour.
        If e.KeyCode = Keys.Enter AndAlso (_viewMode = PadLayout.ViewingFile And Not _suppressRefresh) Then
            Me.SetBusyCursor(Me, True)
            ' Errors are swallowed here. With no node selected, reading Tag fails before e.Handled
            ' is set, and the cursor is still reset below.
            Try
                _selectedTopicCode = TreeView1.SelectedNode.Tag
                e.Handled = True
                LoadSelectedNode()
            Catch
            End Try
            Me.SetBusyCursor(Me, False)
        End If
    End Sub

    ''' <summary>
    ''' Expects _selectedTopicCode to have been set by the caller. It loads that topic, makes the
    ''' editor writable with the stored word-wrap setting and both scroll bars, updates the status
    ''' text, and ends in Normal mode.
    ''' </summary>
    Private Sub LoadSelectedNode()
        Dim bolProgramTemplate As Boolean
        Dim strFieldData, strDocument As String
        Me._lockingFlag = HelpLinks.UpdateDBToRTFB(HelpLinks.GetLinkCode(_selectedTopicCode), Me.Editor, Me.BrowserHost, Me, strDocument, bolProgramTemplate, strFieldData, -1)
        _isDirty = False
        If strDocument <> "" Then
            ' Field data is kept only when some was returned. None leaves the previous value.
            If strFieldData <> "" Then _pendingFieldData = strFieldData
            AppShutdown.ShowInBrowserWindow(strDocument, Me.BrowserHost, bolProgramTemplate)
        End If
        With Me.Editor
            .ReadOnly = False
            SetWordWrap(Me.Editor, _documentWordWrap)
            .ScrollBars = RichTextBoxScrollBars.Both
        End With
        ' Showing the node's path in the status bar can fail when no node is selected. That
        ' failure is ignored so the view mode is still reset.
        Try
            Me.StatusBarControl.Panels(0).Text = LangText.GetString("Pad_Viewing") & " - " & TreeView1.SelectedNode.FullPath
        Catch
        End Try
        _viewMode = PadLayout.Normal
    End Sub

    ''' <summary>Loads the selected topic while another view is shown, where AfterSelect does not.</summary>
    Friend Sub ShowSelectedTopic()
        ' Nothing is loaded when the view is already Normal or refreshes are suppressed. Otherwise
        ' a node must be selected, because its Tag is read directly.
        If _viewMode = PadLayout.Normal OrElse _suppressRefresh Then Exit Sub
        _selectedTopicCode = TreeView1.SelectedNode.Tag
        LoadSelectedNode()
    End Sub

    ''' <summary>
    ''' Several names share a value: Normal, PAD, NotDragging and PADCONTENT are all 0. A comparison
    ''' against any one of them is true for the others too.
    ''' </summary>
    Friend Enum PadLayout As Integer
        Normal = 0
        Searching = 1
        ViewingFile = 2
        Busy = 3
        PAD = 0
        NotDragging = 0
        PADCONTENT = 0
        HELP = 4
        LICENSE = 5
        STARTUP = 6
    End Enum
    ''' <summary>
    ''' The names alias each other by value. Text2, Standard and None are 0, Image and Tree are 1,
    ''' and Link and Search are 3, so these pairs cannot be told apart at run time.
    ''' </summary>
    Friend Enum FontToolbarButton As Integer
        Text2 = 0
        Image = 1
        Font = 2
        Link = 3
        Standard = 0
        Tree = 1
        Search = 3
        None = 0
    End Enum
End Class
