''' <summary>
''' Selective print and export: shows the pad's tree with check boxes and prints the ticked topics
''' as one document, or exports them to one RTF document, a text file or an XML file (title and
''' rich text of each topic).
''' </summary>
Friend Class SelectivePrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the export file format. Only the caption, ExportTopics and its save filter read it,
    ''' and any value other than RTF or XML is handled as plain text by their Case Else branches.
    ''' </summary>
    Friend Enum ExportTo
        Text = 0
        RTF = 1
        XML = 2
    End Enum

    ''' <summary>
    ''' Decides the caption, the button text and which branch GoClick takes. Print goes through a
    ''' print dialog and Export goes through a save dialog.
    ''' </summary>
    Friend Enum PrintMode
        Print = 0
        Export = 1
    End Enum

    ''' <summary>Which branches are ticked when the dialog opens.</summary>
    Friend Enum PrintScope
        ''' <summary>
        ''' PrintAll ticks only the root nodes, and TopicChecked then ticks everything below them.
        ''' PrintCurrentSection ticks the node whose Tag matches the pad's selected node, together
        ''' with its branch.
        ''' </summary>
        PrintAll = 0
        PrintCurrentSection = 1
    End Enum

    ''' <summary>
    ''' The caller sets these before showing the dialog, because OnLoad reads all three to set the
    ''' caption, the button text and the first ticks.
    ''' </summary>
    Friend Filetype As ExportTo = ExportTo.Text
    Friend SPMode As PrintMode = PrintMode.Print
    Friend Scope As PrintScope = PrintScope.PrintAll

    Private WithEvents _topicTree As New TreeView
    Private ReadOnly _goButton As New Button
    ''' <summary>
    ''' This is true while TopicChecked is ticking descendants. The AfterCheck events raised by
    ''' those changes then return at once instead of each walking its own subtree again.
    ''' </summary>
    Private _checking As Boolean = False

    Friend Sub New()
        Me.ShowInTaskbar = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(380, 420)
        _topicTree.SetBounds(10, 10, 360, 364)
        _topicTree.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        _topicTree.CheckBoxes = True
        _goButton.SetBounds(210, 386, 75, 24)
        _goButton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        AddHandler _goButton.Click, AddressOf GoClick
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(295, 386, 75, 24)
        cmdCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {_topicTree, _goButton, cmdCancel})
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        Dim padTree As TreeView = Nothing
        ' The tree is copied only when the owner is a PadForm. With any other owner, or none, the
        ' list stays empty and GoClick reports that nothing is ticked.
        If TypeOf Me.Owner Is PadForm Then padTree = CType(Me.Owner, PadForm).TreeView1
        If SPMode = PrintMode.Print Then
            Me.Text = "Selective Print"
            _goButton.Text = "Print..."
        Else
            Me.Text = "Export to " & Filetype.ToString
            _goButton.Text = "Export..."
        End If
        ' The caption and button text are already set, so the dialog still shows the right mode
        ' even with an empty tree.
        If padTree Is Nothing Then Exit Sub
        _topicTree.ImageList = padTree.ImageList
        DialogPadData.CopyTree(padTree, _topicTree)
        If Scope = PrintScope.PrintCurrentSection AndAlso padTree.SelectedNode IsNot Nothing Then
            ' The node is found by the topic code held in Tag, not by its position. If no copied
            ' node carries that code, nothing is ticked.
            Dim n As TreeNode = DialogPadData.FindNodeByCode(_topicTree.Nodes, CStr(padTree.SelectedNode.Tag))
            If n IsNot Nothing Then
                ' Setting Checked raises AfterCheck, so TopicChecked ticks the whole branch under
                ' this node.
                n.Checked = True
                n.EnsureVisible()
            End If
        Else
            For Each n As TreeNode In _topicTree.Nodes
                n.Checked = True
            Next
        End If
    End Sub

    ''' <summary>Ticking or clearing a branch does the same to everything below it.</summary>
    Private Sub TopicChecked(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles _topicTree.AfterCheck
        If _checking Then Exit Sub
        _checking = True
        ' Every node that CollectAllNodes returns for the children takes this node's state. A
        ' parent's own tick is never changed from below.
        For Each child As TreeNode In HelpLinks.CollectAllNodes(e.Node.Nodes)
            child.Checked = e.Node.Checked
        Next
        _checking = False
    End Sub

    Private Sub GoClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Each ticked node is output on its own. A ticked child under an unticked parent is still
        ' included, and the order is the order CollectAllNodes returns.
        Dim checkedNodes As List(Of TreeNode) = HelpLinks.CollectAllNodes(_topicTree.Nodes).Where(Function(n) n.Checked).ToList
        If checkedNodes.Count = 0 Then
            MessageBox.Show("Tick at least one branch.", Base.gProgName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The topic details are read once for the whole run and are then looked up per node by its
        ' code.
        Dim details As Dictionary(Of String, String) = DialogPadData.ReadDetails()
        If SPMode = PrintMode.Print Then
            PrintTopics(checkedNodes, details)
        Else
            ' When the save dialog is cancelled, ExportTopics returns False and the dialog stays
            ' open. A cancelled print dialog still closes this one with OK.
            If Not ExportTopics(checkedNodes, details) Then Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>All ticked topics in tree order as one document: a bold title line, then the note.</summary>
    Private Shared Sub BuildDocument(ByVal rtb As WinOnly.ExRichTextBox, ByVal checkedNodes As List(Of TreeNode), ByVal details As Dictionary(Of String, String))
        ' The title font is the box's own font family, bold, and 4 points larger. For example, a
        ' 10-point box font gives 14-point titles.
        Dim titleFont As New Font(rtb.Font.FontFamily, rtb.Font.Size + 4, FontStyle.Bold)
        For Each n As TreeNode In checkedNodes
            ' The selection is moved to the end of the text before each insertion, so every
            ' SelectedText or SelectedRtf assignment appends instead of replacing what is already
            ' there.
            rtb.Select(rtb.TextLength, 0)
            rtb.SelectionFont = titleFont
            rtb.SelectedText = n.Text & Environment.NewLine
            rtb.Select(rtb.TextLength, 0)
            rtb.SelectedRtf = DialogPadData.RtfOf(DialogPadData.DetailOf(details, CStr(n.Tag)))
            rtb.Select(rtb.TextLength, 0)
            ' An extra line break separates one topic's note from the next title.
            rtb.SelectedText = Environment.NewLine
        Next
    End Sub

    Private Sub PrintTopics(ByVal checkedNodes As List(Of TreeNode), ByVal details As Dictionary(Of String, String))
        Dim rtb As New WinOnly.ExRichTextBox
        BuildDocument(rtb, checkedNodes, details)
        Dim pd As New WinOnly.RichTextPrintDocument(rtb, False)
        ' The shared page settings from Base are used, so the printout follows the pad's page
        ' setup.
        pd.DefaultPageSettings = Base.m_PageSettings
        Using dlg As New PrintDialog
            dlg.Document = pd
            ' Printing happens only after OK. The temporary rich text box is disposed afterwards
            ' in either case.
            If dlg.ShowDialog(Me) = DialogResult.OK Then pd.Print()
        End Using
        rtb.Dispose()
    End Sub

    Private Function ExportTopics(ByVal checkedNodes As List(Of TreeNode), ByVal details As Dictionary(Of String, String)) As Boolean
        Dim lstrFile As String
        Using dlg As New SaveFileDialog
            Select Case Filetype
                Case ExportTo.RTF
                    dlg.Filter = "Rich Text (*.rtf)|*.rtf"
                Case ExportTo.XML
                    dlg.Filter = "XML (*.xml)|*.xml"
                Case Else
                    dlg.Filter = "Text (*.txt)|*.txt"
            End Select
            ' Returning False tells GoClick to leave the dialog open.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
            lstrFile = dlg.FileName
        End Using

        Select Case Filetype
            Case ExportTo.RTF
                Using rtb As New WinOnly.ExRichTextBox
                    BuildDocument(rtb, checkedNodes, details)
                    System.IO.File.WriteAllText(lstrFile, rtb.Rtf, System.Text.Encoding.Default)
                End Using
            Case ExportTo.XML
                ' The output is flat, for example Topics > Topic Code="…" Level="1" > Title and
                ' Rtf. Nesting is shown only through Level, which is TreeNode.Level plus one, so
                ' root topics get 1.
                Dim settings As New XmlWriterSettings With {.Indent = True}
                Using w As XmlWriter = XmlWriter.Create(lstrFile, settings)
                    w.WriteStartElement("Topics")
                    For Each n As TreeNode In checkedNodes
                        w.WriteStartElement("Topic")
                        w.WriteAttributeString("Code", CStr(n.Tag))
                        w.WriteAttributeString("Level", CStr(n.Level + 1))
                        w.WriteElementString("Title", n.Text)
                        ' The RTF is written as element text, and XmlWriter escapes characters
                        ' such as < and &.
                        w.WriteElementString("Rtf", DialogPadData.RtfOf(DialogPadData.DetailOf(details, CStr(n.Tag))))
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                End Using
            Case Else
                Dim sb As New System.Text.StringBuilder
                For Each n As TreeNode In checkedNodes
                    sb.AppendLine(n.Text)
                    ' The title is underlined with a row of dashes of the same length. For
                    ' example, "Ideas" gets "-----".
                    sb.AppendLine(New String("-"c, n.Text.Length))
                    sb.AppendLine(DialogPadData.PlainText(DialogPadData.DetailOf(details, CStr(n.Tag))))
                    sb.AppendLine()
                Next
                ' Because no encoding is given, the file is written as UTF-8.
                System.IO.File.WriteAllText(lstrFile, sb.ToString)
        End Select
        Return True
    End Function

End Class
