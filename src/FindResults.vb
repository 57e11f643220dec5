''' <summary>
''' Search results: the groups filled by Finding. Choosing a result (double-click or Go To) sets
''' SelectedTopicCode, which the pad then opens; the pad's own tree (MainTree) gives the full path
''' of the highlighted result.
''' </summary>
Friend Class FindResults
    Inherits System.Windows.Forms.Form

    Friend WithEvents TreeView1 As New TreeView
    ''' <summary>The chosen topic code; "" when nothing was chosen.</summary>
    Friend SelectedTopicCode As String = ""
    Friend MainTree As TreeView

    Private ReadOnly _pathLabel As New Label

    Friend Sub New()
        Me.Text = "Find Results"
        Me.ShowInTaskbar = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(420, 380)
        TreeView1.SetBounds(10, 10, 400, 300)
        TreeView1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        TreeView1.HideSelection = False
        _pathLabel.SetBounds(10, 316, 400, 20)
        _pathLabel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Dim cmdGoTo As New Button With {.Text = "Go To"}
        cmdGoTo.SetBounds(250, 344, 75, 24)
        cmdGoTo.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        AddHandler cmdGoTo.Click, AddressOf GoToClick
        Dim cmdClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel}
        cmdClose.SetBounds(335, 344, 75, 24)
        cmdClose.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Me.CancelButton = cmdClose
        Me.Controls.AddRange(New Control() {TreeView1, _pathLabel, cmdGoTo, cmdClose})
    End Sub

    Private Sub ResultSelected(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        _pathLabel.Text = ""
        If e.Node Is Nothing OrElse e.Node.Tag Is Nothing OrElse MainTree Is Nothing Then Exit Sub
        Dim n As TreeNode = DialogPadData.FindNodeByCode(MainTree.Nodes, CStr(e.Node.Tag))
        If n IsNot Nothing Then _pathLabel.Text = n.FullPath
    End Sub

    Private Sub ResultDoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles TreeView1.DoubleClick
        GoToClick(sender, e)
    End Sub

    ''' <summary>Group nodes carry no topic code, so choosing one does nothing.</summary>
    Private Sub GoToClick(ByVal sender As Object, ByVal e As EventArgs)
        If TreeView1.SelectedNode Is Nothing OrElse TreeView1.SelectedNode.Tag Is Nothing Then Exit Sub
        SelectedTopicCode = CStr(TreeView1.SelectedNode.Tag)
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
