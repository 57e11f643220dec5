' Loads the editor and tree fonts from settings, prints the current topic, and handles dragging
' topics within the tree. Printing takes one of two paths: the browser view prints through an HTML
' template, and the rich-text view prints a copy of Editor through a print dialog. A drag starts
' in StartTreeDrag and is accepted by DragEnter. During the drag, DragOver moves the selection
' with the pointer and sets _suppressRefresh. DragDrop stores DropTargetNode and DraggedNode, then
' opens a menu whose Move, Copy and Link handlers read those fields and change both the tree and
' the Topics table through ADODB. Closing that menu clears _suppressRefresh and re-shows the
' selected topic.
Imports System
Imports System.Resources
Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the document and tree font settings from the settings object passed in as objSettings, applies
    ''' them to Editor and TreeView1, then fills the size and family combo boxes. Each GetValue call
    ''' is given the value to use when nothing is stored.
    ''' </summary>
    Private Sub ApplyFonts(ByVal objSettings As Object)

        Dim strDefaultFontName As String
        Dim strDefaultFontSize As String
        Dim strDefaultFontColour As String
        Dim strTreeFontName As String
        Dim strTreeFontSize As String
        Dim strTreeFontColour As String
        Dim intFontSize As Integer
        Dim selFontListIdx As Integer
        Dim aFontFamily As FontFamily
        Dim intFamilyIndex As Integer
        Dim selFontFamilyIdx As Integer
        Dim objFontFamilies() As FontFamily

        ProbHand.BugFuncs.AddDebugComment("frmPad.SetFonts")

        ' Every setting comes back as text and is converted only when used: the size with CType to
        ' Single (and CInt further down), and the colour by name through Color.FromName.
        strDefaultFontName = objSettings.GetValue("Document Font Name", "Microsoft Sans Serif")
        strDefaultFontSize = objSettings.GetValue("Document Font Size", "8")
        strDefaultFontColour = objSettings.GetValue("Document Font Colour", "Black")
        Me.Editor.ForeColor = Color.FromName(strDefaultFontColour)
        Dim otFontSettings As New RTFStand.GeneralRTFUI.OtherFontSettings
        Dim FontStyleValue As FontStyle

        ' The defaults are the text "False". Each flag is then tested against True below to build
        ' the style.
        otFontSettings.Bold = objSettings.GetValue("Document Font Bold", "False")
        otFontSettings.Underlined = objSettings.GetValue("Document Font Underlined", "False")
        otFontSettings.Italic = objSettings.GetValue("Document Font Italic", "False")
        otFontSettings.StrikeOut = objSettings.GetValue("Document Font Strikeout", "False")

        ' FontStyleValue starts as zero (Regular), so a font with no flags set is regular. Each
        ' flag is a separate bit added at most once, so adding works like Or. For example, Bold
        ' (1) plus Italic (2) gives 3.
        If otFontSettings.Bold = True Then
            FontStyleValue = FontStyle.Bold
        End If
        If otFontSettings.Underlined = True Then
            FontStyleValue = FontStyleValue + FontStyle.Underline
        End If
        If otFontSettings.Italic = True Then
            FontStyleValue = FontStyleValue + FontStyle.Italic
        End If
        If otFontSettings.StrikeOut = True Then
            FontStyleValue = FontStyleValue + FontStyle.Strikeout
        End If

        ' A size string that cannot be converted to Single makes CType throw here, before the tree
        ' font is touched.
        Me.Editor.Font = New System.Drawing.Font(strDefaultFontName, CType(strDefaultFontSize, Single), FontStyleValue)

        strTreeFontName = objSettings.GetValue("Tree Font Name", "Microsoft Sans Serif")
        strTreeFontSize = objSettings.GetValue("Tree Font Size", "8")
        strTreeFontColour = objSettings.GetValue("Tree Font Colour", "Black")
        Me.TreeView1.ForeColor = Color.FromName(strTreeFontColour)

        Dim tvFontSettings As New RTFStand.GeneralRTFUI.OtherFontSettings
        Dim FontStyleValue2 As FontStyle

        tvFontSettings.Bold = objSettings.GetValue("Tree Font Bold", "False")
        tvFontSettings.Underlined = objSettings.GetValue("Tree Font Underlined", "False")
        tvFontSettings.Italic = objSettings.GetValue("Tree Font Italic", "False")
        tvFontSettings.StrikeOut = objSettings.GetValue("Tree Font Strikeout", "False")

        If tvFontSettings.Bold = True Then
            FontStyleValue2 = FontStyle.Bold
        End If
        If tvFontSettings.Underlined = True Then
            FontStyleValue2 = FontStyleValue2 + FontStyle.Underline
        End If
        If tvFontSettings.Italic = True Then
            FontStyleValue2 = FontStyleValue2 + FontStyle.Italic
        End If
        If tvFontSettings.StrikeOut = True Then
            FontStyleValue2 = FontStyleValue2 + FontStyle.Strikeout
        End If

        ' The tree style is built from its own flags in the same way, so the tree and the document
        ' can differ in weight, underline, italic and strikeout.
        TreeView1.Font = New System.Drawing.Font(strTreeFontName, CType(strTreeFontSize, Single), FontStyleValue2)

        ' objSettings is passed ByVal, so this clears only the local reference, not the caller's
        ' variable.
        objSettings = Nothing

        ' -2 means no match yet. The loop adds 8, 10, ... 28 (eleven entries). A stored size of 12
        ' selects index 2. A size such as 9 or 30 matches no entry, so index 0 (size 8) is
        ' selected.
        selFontListIdx = -2
        With Me.FontSizeComboBox
            For intFontSize = 8 To 29 Step 2
                .Items.Add(intFontSize)
                If CInt(strDefaultFontSize) = intFontSize Then
                    selFontListIdx = .Items.Count - 1
                End If
            Next
            If selFontListIdx <> -2 Then
                .SelectedIndex = selFontListIdx
            Else
                .SelectedIndex = 0
            End If
        End With

        ' Every installed family name is listed, and the one equal to the document font name is
        ' selected. If no name is equal, the first family in the list is selected.
        selFontFamilyIdx = -2
        With Me.FontFamilyComboBox
            objFontFamilies = FontFamily.Families
            For intFamilyIndex = 0 To objFontFamilies.Length - 1
                aFontFamily = objFontFamilies(intFamilyIndex)
                .Items.Add(aFontFamily.Name)
                If strDefaultFontName = aFontFamily.Name Then
                    selFontFamilyIdx = .Items.Count - 1
                End If
            Next
            If selFontFamilyIdx <> -2 Then
                .SelectedIndex = selFontFamilyIdx
            Else
                .SelectedIndex = 0
            End If
        End With

    End Sub

    ''' <summary>
    ''' Stores the tree sort order in the shared Base.gstrSortOrder, with "ALPHA" passed to
    ''' GetSetting as the default. The argument e is not read.
    ''' </summary>
    Private Sub LoadSortOrder(ByVal e As Object)

        Base.gstrSortOrder = AppBasic.apphealth.GetSetting("Tree Sort Order", "ALPHA")

    End Sub

    ''' <summary>
    ''' Builds a new InitalXMLConfig of type AppConfig on each call, so the fonts are read again
    ''' from that configuration every time this runs.
    ''' </summary>
    Private Sub OnFontSettingsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ApplyFonts(New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.AppConfig, "", ""))

    End Sub

    ''' <summary>
    ''' Seeds FontChooser with the current selection's font and colour, and applies the chosen
    ''' values to the selection only when the dialog is not cancelled.
    ''' </summary>
    Private Sub OnRtfFontClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuRtfFont.Click

        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuRTFFont_Click")

        Me.FontChooser.ShowColor = True
        ' A RichTextBox reports SelectionFont as Nothing when the selection mixes fonts. Because
        ' errors are resumed from here on, any failure while seeding the dialog is passed over and
        ' the dialog still opens.
        On Error Resume Next

        Me.FontChooser.Font = Me.Editor.SelectionFont
        Me.FontChooser.Color = Me.Editor.SelectionColor

        If Me.FontChooser.ShowDialog() <> DialogResult.Cancel Then
            Me.Editor.SelectionFont = Me.FontChooser.Font
            Me.Editor.SelectionColor = Me.FontChooser.Color
            Me.Editor.Focus()
        End If

    End Sub

    Private Sub OnFilePrintClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuFilePrint.Click

        Dim dlgResult As DialogResult
        Dim strFileName As String

        ProbHand.BugFuncs.AddDebugComment("frmPad.mnuFilePrint_Click")

        ' The busy cursor set here is cleared on every way out: in the template-missing branch and
        ' at the end.
        SetBusyCursor(Me, True)

        ' Runs before either print path is chosen.
        Call SaveCurrentRtf()

        ' The browser view prints through printtemplate.html. Any other view prints Editor's rich
        ' text.
        If Me.BrowserHost.Visible = True Then

            ' The template is looked for in the folder of the running assembly. If it is missing,
            ' a warning is shown and nothing is printed.
            strFileName = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\printtemplate.html"
            If Not System.IO.File.Exists(strFileName) Then
                MessageBox.Show(LangText.GetString("Pad_PrintTmpMissing"), AppCaption.GetCaption(""), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                SetBusyCursor(Me, False)
                Exit Sub
            End If

            Dim oOptionMatrix As New Object
            Me.BrowserHost.PrintFormatted(strFileName)

        Else

            ' _secondaryEditor is emptied before the copy so that no text from an earlier print remains.
            ' Editor itself is left untouched.
            Me._secondaryEditor.SelectedRtf = ""
            Me._secondaryEditor.Rtf = ""
            Me._secondaryEditor.SelectedRtf = Me.Editor.Rtf
            AppCaption.PrepareForPrint(Me._secondaryEditor)

            ' The print document wraps the copy, not Editor, and takes its page settings from the
            ' shared Base.m_PageSettings.
            Me.PrintDocument = New WinOnly.RichTextPrintDocument(Me._secondaryEditor, False)
            Me.PrintDocument.DefaultPageSettings = Base.m_PageSettings

            With Me._printDialog
                .Document = Me.PrintDocument
                ' The Selection option is offered only when the copy has a non-empty selection.
                If Me._secondaryEditor.SelectionLength > 0 Then
                    .AllowSelection = True
                End If
                .Document.DefaultPageSettings = Base.m_PageSettings
                Application.DoEvents() 'Refreshes the controls after the Form has been disabled
                dlgResult = .ShowDialog()
            End With

            ' Printing happens only when the dialog returns OK. Any other result leaves the copy
            ' unprinted.
            If dlgResult = DialogResult.OK Then
                Me.PrintDocument.PrintSelectedTextOnly = True
                Me.PrintDocument.Print()
            End If

        End If
        SetBusyCursor(Me, False)

    End Sub

    ''' <summary>
    ''' Starts a move drag carrying the dragged item. DoDragDrop does not return until the drag
    ''' ends, so the DragEnter, DragOver and DragDrop handlers run during this call.
    ''' </summary>
    Private Sub StartTreeDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles TreeView1.ItemDrag

        ProbHand.BugFuncs.AddDebugComment("frmPad.TreeView1_ItemDrag")

        Me.DoDragDrop(e.Item, DragDropEffects.Move)

    End Sub

    Private Sub OnTreeDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragEnter

        ' Only data that holds a TreeNode gets the Move effect. Other data is not accepted for a
        ' drop here.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then

            ProbHand.BugFuncs.AddDebugComment("frmPad.TreeView1_DragEnter")

            e.Effect = DragDropEffects.Move

        End If

    End Sub

    ''' <summary>
    ''' Records the target and dragged nodes, then shows _contextMenuNodeDrag at the drop point. The
    ''' tree and the database are changed only by the Move, Copy and Link handlers. With no node
    ''' under the point, the target is the selected node, which DragOver keeps on the node under the
    ''' pointer.
    ''' </summary>
    Private Sub OnTreeDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragDrop

        Dim ptTargetNode As Point
        Dim intPointerX As Integer
        Dim intPointerY As Integer

        ProbHand.BugFuncs.AddDebugComment("frmPad.TreeView1_DragDrop")

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            intPointerX = e.X - (Me.Location.X + 6)
            intPointerY = ptTargetNode.Y - TreeView1.Location.Y
            ptTargetNode = TreeView1.PointToClient(New Point(intPointerX, intPointerY))
            Me.DropTargetNode = TreeView1.GetNodeAt(ptTargetNode)
            If DropTargetNode Is Nothing Then
                DropTargetNode = TreeView1.SelectedNode
            End If
            ' DropTargetNode and DraggedNode stay set after this handler returns. The Move, Copy
            ' and Link handlers read them once a menu item is clicked.
            Me.DraggedNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            ' DragEventArgs gives screen coordinates, so they are converted to tree client
            ' coordinates to open the menu where the drop happened.
            Dim newPos As Point = TreeView1.PointToClient(New Point(e.X, e.Y))
            _contextMenuNodeDrag.Show(TreeView1, newPos)
        End If

    End Sub

    ''' <summary>
    ''' Keeps the selection on the node under the pointer while dragging. Within 5 pixels of the
    ''' tree's top edge, it steps the selection up one visible node, so the tree scrolls upward.
    ''' _suppressRefresh is set here and cleared when the drop menu closes, which then shows the
    ''' selected topic, so the next save goes to the topic shown.
    ''' </summary>
    Private Sub OnTreeDragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeView1.DragOver

        Dim intPointerX As Integer
        Dim intPointerY As Integer
        Dim ptTargetNode As Point
        Dim destinationNode As System.Windows.Forms.TreeNode

        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            ProbHand.BugFuncs.AddDebugComment("frmPad.TreeView1_DragOver")
            Me._suppressRefresh = True

            intPointerX = e.X - (Me.Location.X + 6)
            ' Screen coordinates are converted to form coordinates and then made relative to the
            ' tree's top. For example, with the tree at form Y 30 and the pointer at form Y 33,
            ' intPointerY is 3, which is within the 5-pixel band.
            ptTargetNode = PointToClient(New Point(e.X, e.Y))
            intPointerY = ptTargetNode.Y - TreeView1.Location.Y

            If intPointerY <= 5 Then
                ' With no node above the selection (or none selected) the selection stays.
                destinationNode = If(TreeView1.SelectedNode Is Nothing, Nothing, TreeView1.SelectedNode.PrevVisibleNode)
            Else
                ' The same shift is applied to the point before GetNodeAt, so the lookup uses the
                ' tree's own vertical position.
                ptTargetNode.Y = ptTargetNode.Y - TreeView1.Location.Y
                destinationNode = TreeView1.GetNodeAt(ptTargetNode)
            End If

            ' When no node is found, the selection stays where it was, and DragDrop later falls
            ' back to it.
            If Not destinationNode Is Nothing Then
                TreeView1.SelectedNode = destinationNode
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs when the drop menu closes, whichever item was chosen, if any. It re-enables refresh and
    ''' then calls the selection handler directly, with Nothing as both arguments.
    ''' </summary>
    Private Sub OnDropMenuCollapse(ByVal sender As Object, ByVal e As System.EventArgs) Handles _contextMenuNodeDrag.Collapse
        _suppressRefresh = False
        If TreeView1.SelectedNode IsNot Nothing Then OnTreeViewAfterSelect(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal. For example,
    ''' it's becomes it''s. The UPDATE and INSERT statements below use it for every topic code.
    ''' </summary>
    Private Shared Function SqlQuote(ByVal value As Object) As String

        Return Replace(CStr(value), "'", "''")

    End Function

    ''' <summary>
    ''' Reparents the dragged topic under the drop target. It adds a clone under the target, updates
    ''' the dragged topic's parent and Level, rewrites Level for the nodes collected from the
    ''' target's first child, and only then removes the original node. If either HelpLinks.IsDescendantOfTopic check
    ''' returns True, nothing changes.
    ''' </summary>
    Private Sub OnMoveHereClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuNodeMoveHere.Click

        Dim dbConnection As ADODB.Connection
        Dim lngNewIndentLevel As Long
        Dim strSQLStatement As String

        ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDMoveHere_Click")

        dbConnection = New ADODB.Connection

        ' With no drop target, the move ends before anything is changed.
        If DropTargetNode Is Nothing Then Exit Sub

        If HelpLinks.IsDescendantOfTopic(DropTargetNode, CStr(TreeView1.SelectedNode.Tag)) = True Then
            Exit Sub
        End If
        If HelpLinks.IsDescendantOfTopic(DropTargetNode, CStr(DraggedNode.Tag)) = True Then
            Exit Sub
        End If

        Dim iProgressCounter As Int32
        ' Dropping a node onto itself does nothing.
        If Not DropTargetNode.Equals(DraggedNode) Then

            SetBusyCursor(Me, True)

            ' Drawing is suspended until EndUpdate near the end, while nodes are added and
            ' removed.
            Me.TreeView1.BeginUpdate()

            ' The clone brings its child nodes and Tags with it. The original stays in place until
            ' the level rewrite is done, so both copies exist during that loop.
            DropTargetNode.Nodes.Add(CType(DraggedNode.Clone, TreeNode))
            DropTargetNode.Expand()

            dbConnection = New ADODB.Connection
            dbConnection.Open(Base.gstrConnectionString)

            ' One level deeper than what GetTopicLevel reports for the target. For example, a
            ' target at level 2 makes the moved topic level 3.
            lngNewIndentLevel = HelpLinks.GetTopicLevel(DropTargetNode) + 1

            ' Only the dragged topic's own row gets a new parent. Its descendants keep their
            ' parent codes, since they move with it, and only their Level is rewritten below.
            strSQLStatement = "UPDATE Topics SET ParentTopicCode = '" & SqlQuote(DropTargetNode.Tag) & "'" & ", [Level] = " & lngNewIndentLevel & " WHERE TopicCode='" & SqlQuote(DraggedNode.Tag) & "';"
            dbConnection.Execute(strSQLStatement)

            ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDMoveHere_Click - " & lngNewIndentLevel & " " & DropTargetNode.Tag & " " & DraggedNode.Tag)

            Dim iArrayCounter As Integer = -1
            ' Counts every descendant of the target, existing children included, to size the array
            ' and the progress bar. For example, one existing child with two children, plus a
            ' three-node clone, gives 6, so the array has slots 0 to 6.
            Dim iTop As Integer = DropTargetNode.GetNodeCount(True)
            Me.ProgressIndicator.Maximum = iTop
            Me.ProgressIndicator.Minimum = 0
            Me.ProgressIndicator.Value = 0

            Dim til(iTop) As TreeNode
            ' Collection starts at the target's first child, not at the clone. ReDim Preserve then
            ' trims the array to the index left in iArrayCounter, so the loop sees no empty slots
            ' past it.
            Call HelpLinks.CollectSubtreeNodes(DropTargetNode.Nodes(0), til, iArrayCounter, False)
            ReDim Preserve til(iArrayCounter)
            For Each tn2 As TreeNode In til
                ' Each collected node's level is taken from its place in the tree and written
                ' back. This covers the target's earlier children as well as the clone's nodes.
                lngNewIndentLevel = HelpLinks.GetTopicLevel(tn2)
                strSQLStatement = "Update Topics set [Level] = " & lngNewIndentLevel & " WHERE TopicCode='" & SqlQuote(tn2.Tag) & "';"
                ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDMoveHere_Click - " & lngNewIndentLevel & " " & tn2.Tag)
                dbConnection.Execute(strSQLStatement)
                ProgressIndicator.Increment(1)
                iProgressCounter = iProgressCounter + 1
                ' The counter is reset once it passes 10, so DoEvents runs once every eleven rows.
                ' This keeps the form responsive during long moves.
                If iProgressCounter > 10 Then
                    Application.DoEvents()
                    iProgressCounter = 0
                End If
            Next

            dbConnection.Close()

            ' Removing the original only after the database work leaves the clone under the target
            ' as the single copy of the topic.
            DraggedNode.Remove()

            TreeView1.EndUpdate()
            Me.ProgressIndicator.Value = 0

            SetBusyCursor(Me, False)

        End If

    End Sub

    Private Sub OnCopyHereClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuNodeCopyHere.Click

        Dim lngNewIndentLevel As Long
        Dim blnFirstSeen As Boolean
        Dim iInnerCounter As Integer
        Dim lngNewTopic As Long
        Dim astrNodeTags() As String
        Dim iArrayCounter As Integer
        Dim lngNewTopicCounter As Long
        Dim iProgressCounter As Integer

        ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDCopyHere_Click")

        If DropTargetNode Is Nothing Then Exit Sub

        If Not DropTargetNode.Equals(DraggedNode) Then

            SetBusyCursor(Me, True)
            Me.TreeView1.BeginUpdate()
            DropTargetNode.Nodes.Add(CType(DraggedNode.Clone, TreeNode))

            DropTargetNode.Expand()

            iArrayCounter = -1
            ' The clone was added last, so LastNode is the clone. Its descendant count plus one
            ' for itself sizes the array and the progress bar. For example, four descendants give
            ' 5, and the array has slots 0 to 5.
            Dim iTop As Integer = DropTargetNode.LastNode.GetNodeCount(True) + 1
            Me.ProgressIndicator.Maximum = iTop
            Me.ProgressIndicator.Minimum = 0
            Me.ProgressIndicator.Value = 0

            Dim cNodes(iTop) As TreeNode
            ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDCopyHere_Click - " & iTop)
            ' Unlike Move, collection starts at the clone itself, so the copied top node also gets
            ' a new topic.
            Call HelpLinks.CollectSubtreeNodes(DropTargetNode.LastNode, cNodes, iArrayCounter, False)

            ReDim Preserve cNodes(iArrayCounter)

            ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDCopyHere_Click - " & iTop)
            ReDim astrNodeTags(0)

            For Each t2 As TreeNode In cNodes
                ' blnFirstSeen stays True only when the tag has not been seen yet. A code that
                ' appears twice in the subtree is therefore copied once.
                blnFirstSeen = True
                For iInnerCounter = 0 To astrNodeTags.GetUpperBound(0)
                    If astrNodeTags(iInnerCounter) = t2.Tag Then
                        blnFirstSeen = False
                    End If
                Next
                If blnFirstSeen = True Then
                    ReDim Preserve astrNodeTags(astrNodeTags.GetUpperBound(0) + 1)
                    astrNodeTags(astrNodeTags.GetUpperBound(0)) = t2.Tag

                    ' Each new topic takes the number one past what GetLastTopicNum returns at
                    ' that moment.
                    Base.glngLastTopicNum = HelpLinks.GetLastTopicNum() + 1
                    _newTopicCode = "T" & AppBasic.strman.FormatNumberGet(Base.glngLastTopicNum, "0000000")

                    lngNewTopic = HelpLinks.GetNextTopicPrefix()

                    ' When HelpLinks.GetNextTopicPrefix() returns the same value again, the counter moves on
                    ' instead. For example, 5 then 5 gives prefixes 5 and 6, so each copy in this
                    ' loop gets a distinct prefix.
                    If lngNewTopic = lngNewTopicCounter Then
                        lngNewTopicCounter = lngNewTopicCounter + 1
                    Else
                        lngNewTopicCounter = lngNewTopic
                    End If

                    ' The final code is the counter, then "T", then the topic number formatted
                    ' with "0000000".
                    _newTopicCode = lngNewTopicCounter & "T" & AppBasic.strman.FormatNumberGet(Base.glngLastTopicNum, "0000000")

                    ' The parent code is whatever the tree parent holds at this point. A parent
                    ' already handled in this loop holds its new code from the assignment below.
                    _parentTopicCode = t2.Parent.Tag
                    lngNewIndentLevel = HelpLinks.GetTopicLevel(t2.Parent) + 1
                    ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDCopyHere_Click - " & lngNewIndentLevel & " " & _newTopicCode & " " & _parentTopicCode & " " & t2.Tag & " " & t2.ImageIndex)
                    HelpLinks.AddNewTopic(lngNewIndentLevel, t2.Text, _newTopicCode, _parentTopicCode, CStr(t2.Tag), t2.ImageIndex, "", _lockingFlag, 0, "Default")

                    'Pointer is now against the new topic
                    t2.Tag = _newTopicCode

                    Me.ProgressIndicator.Increment(1)
                    iProgressCounter = iProgressCounter + 1
                    If iProgressCounter > 10 Then
                        Application.DoEvents()
                        iProgressCounter = 0
                    End If
                End If
            Next

            ' Pairs with BeginUpdate above, so the tree redraws once with all the copied nodes.
            Me.TreeView1.EndUpdate()
            Me.ProgressIndicator.Value = 0

            SetBusyCursor(Me, False)
            Application.DoEvents()

        End If

    End Sub

    Private Sub OnLinkHereClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuNodeLinkHere.Click

        Dim lngNewIndentLevel As Long
        Dim lngNewNodeCount As Integer
        Dim iArrayCounter As Integer
        Dim iProgressCounter As Integer
        Dim lngTopicPrefix As Long
        Dim lngLatestPrefix As Long

        ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDLinkHere_Click")

        Dim dbConnection As New ADODB.Connection
        Dim strSQLStatement As String

        If DropTargetNode Is Nothing Then Exit Sub

        If Not DropTargetNode.Equals(DraggedNode) Then

            SetBusyCursor(Me, True)

            Me.TreeView1.BeginUpdate()

            ' Refresh stays suppressed for the whole link and is cleared again just before
            ' EndUpdate.
            _suppressRefresh = True
            DropTargetNode.Nodes.Add(CType(DraggedNode.Clone, TreeNode))
            DropTargetNode.Expand()

            iArrayCounter = -1
            dbConnection = New ADODB.Connection
            dbConnection.Open(Base.gstrConnectionString)

            Base.glngLastTopicNum = HelpLinks.GetLastTopicNum() + 1

            _parentTopicCode = DropTargetNode.Tag
            lngNewIndentLevel = HelpLinks.GetTopicLevel(DropTargetNode) + 1
            ' The suffix comes from the dragged topic's code, and the prefix is chosen next. The
            ' two together form the new code.
            TopicSuffix = HelpLinks.GetLinkCode(CStr(DraggedNode.Tag))
            lngTopicPrefix = HelpLinks.GetNextTopicPrefix()
            ' The new code is the prefix followed by the suffix. For example, prefix 4 gives "4"
            ' plus whatever suffix HelpLinks.GetLinkCode returned.
            _newTopicCode = lngTopicPrefix & TopicSuffix

            ' INSERT ... SELECT copies Title, SeqNum, InUse and ImgIdx from the dragged topic's
            ' row and sets new values for Level, TopicCode and ParentTopicCode. If no row has that
            ' code, nothing is inserted.
            strSQLStatement = "INSERT INTO Topics ( [Level], Title, TopicCode, ParentTopicCode, SeqNum, InUse, ImgIdx )" & " SELECT " & lngNewIndentLevel & " AS Expr1, Title, '" & SqlQuote(_newTopicCode) & "' AS Expr3, '" & SqlQuote(_parentTopicCode) & "' AS Expr4, SeqNum, InUse, ImgIdx FROM Topics" & " WHERE TopicCode='" & SqlQuote(DraggedNode.Tag) & "';"
            ProbHand.BugFuncs.AddDebugComment("frmPad.ctmNDLinkHere_Click - " & _newTopicCode & " " & _parentTopicCode)
            dbConnection.Execute(strSQLStatement)

            ' The clone takes the new code, so its children read it as their parent code in the
            ' loop below.
            DropTargetNode.LastNode.Tag = _newTopicCode

            ' The count covers every descendant of the target, so it can exceed the clone's size.
            ' The array is trimmed after collection.
            lngNewNodeCount = DropTargetNode.GetNodeCount(True)
            Me.ProgressIndicator.Maximum = lngNewNodeCount
            Me.ProgressIndicator.Minimum = 0
            Me.ProgressIndicator.Value = 0

            Dim til(lngNewNodeCount) As TreeNode
            ' Collection starts at the clone's first child, because the clone's own row was
            ' inserted above.
            Call HelpLinks.CollectSubtreeNodes(DropTargetNode.LastNode.FirstNode, til, iArrayCounter, False)
            ReDim Preserve til(iArrayCounter)
            For Each tn2 As TreeNode In til
                Base.glngLastTopicNum = HelpLinks.GetLastTopicNum() + 1

                ' A parent handled earlier in this loop, or the clone itself, already carries its
                ' new code, so the copied row points at the copied parent.
                _parentTopicCode = tn2.Parent.Tag
                ' One deeper than the node's new parent.
                lngNewIndentLevel = HelpLinks.GetTopicLevel(tn2.Parent) + 1
                TopicSuffix = HelpLinks.GetLinkCode(CStr(tn2.Tag))
                lngLatestPrefix = HelpLinks.GetNextTopicPrefix()
                ' The prefix goes up by one only when HelpLinks.GetNextTopicPrefix() returns the prefix already in
                ' use. For example, prefix 4 with a returned 4 gives 5 for this row.
                If lngLatestPrefix = lngTopicPrefix Then
                    lngTopicPrefix = lngTopicPrefix + 1
                End If
                _newTopicCode = lngTopicPrefix & TopicSuffix

                strSQLStatement = "INSERT INTO Topics ( [Level], Title, TopicCode, ParentTopicCode, SeqNum, InUse, ImgIdx )" & " SELECT " & lngNewIndentLevel & " AS Expr1, Title, '" & SqlQuote(_newTopicCode) & "' AS Expr3, '" & SqlQuote(_parentTopicCode) & "' AS Expr4, SeqNum, InUse, ImgIdx FROM Topics" & " WHERE TopicCode='" & SqlQuote(tn2.Tag) & "';"
                ' The debug text is the label, the level, a space, the new code, a space and the
                ' parent code, joined in that order.
                Dim aStrings(5) As String
                aStrings(0) = "frmPad.ctmNDLinkHere_Click - "
                aStrings(1) = CType(lngNewIndentLevel, String)
                aStrings(2) = " "
                aStrings(3) = _newTopicCode
                aStrings(4) = " "
                aStrings(5) = _parentTopicCode
                ProbHand.BugFuncs.AddDebugComment(String.Concat(aStrings))
                dbConnection.Execute(strSQLStatement)
                ' The node takes its new code, so any children handled after it read this code as
                ' their parent.
                tn2.Tag = _newTopicCode

                ProgressIndicator.Increment(1)
                iProgressCounter = iProgressCounter + 1
                If iProgressCounter > 10 Then
                    Application.DoEvents()
                    iProgressCounter = 0
                End If
            Next

            ' The connection is closed before refresh is re-enabled and the tree is redrawn.
            dbConnection.Close()
            _suppressRefresh = False
            TreeView1.EndUpdate()
            ProgressIndicator.Value = 0

            SetBusyCursor(Me, False)

        End If

    End Sub

End Class
