Imports Xunit

''' <summary>The main window's jobs: start, open and edit, add, rename, delete and close.</summary>
Public Class MainWindowTests
    ''' <summary>
    ''' Joins the texts of only the given level's nodes with commas, so roots Alpha and Zeta, with
    ''' any children, give "Alpha,Zeta".
    ''' </summary>
    Private Shared Function Titles(ByVal nodes As TreeNodeCollection) As String
        Return String.Join(",", nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
    End Function

    <Fact>
    Public Sub StartFillsTheTreeFromThePadSortedWithTheTrialCaption()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddRoot(lfrm, "Zeta")
        AddRoot(lfrm, "Alpha")
        TestPad.CloseWindow(lfrm)

        ' The second window builds its tree from the pad afresh, and Zeta went in first, so
        ' "Alpha,Zeta" can only come from sorting.
        lfrm = TestPad.OpenWindow()
        Assert.Equal("Alpha,Zeta", Titles(lfrm.TreeView1.Nodes))
        Assert.Contains("Trial", lfrm.Text)
        Assert.Equal(4, lfrm.ToolCoolbar.Bands.Count)
        Assert.True(lfrm.ToolCoolbar.Bands(0).Buttons.Count > 0)
        ' Each top menu has an access key of its own.
        Dim lstrKeys = lfrm.Menu.MenuItems.Cast(Of MenuItem)().Select(Function(m) Char.ToUpper(m.Text(m.Text.IndexOf("&"c) + 1))).ToList
        Assert.Equal(lstrKeys.Count, lstrKeys.Distinct.Count)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub EditsAreSavedWhenLeavingTheTopicAndKeptAfterARestart()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddRoot(lfrm, "First")
        AddRoot(lfrm, "Second")
        Dim lnodFirst As TreeNode = lfrm.TreeView1.Nodes(0)
        lfrm.TreeView1.SelectedNode = lnodFirst
        ' Focus moves to the editor before typing and back to the tree before the selection
        ' changes, as a user's clicks would, so the save made on leaving the topic is what gets
        ' tested.
        lfrm.Editor.Focus()
        lfrm.Editor.Text = "bold words"
        lfrm.Editor.SelectAll()
        lfrm.Editor.SelectionFont = New Font(lfrm.Editor.Font, FontStyle.Bold)
        lfrm.TreeView1.Focus()
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(1)
        ' The second topic holds no text, so an empty editor shows that its own text was loaded
        ' rather than the first topic's being kept.
        Assert.Equal("", lfrm.Editor.Text)
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        Assert.Equal("bold words", lfrm.Editor.Text)
        TestPad.CloseWindow(lfrm)

        lfrm = TestPad.OpenWindow()
        ' Clearing the selection first makes the next assignment a change even when the reopened
        ' window has already selected the first topic, so its text is loaded.
        lfrm.TreeView1.SelectedNode = Nothing
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        Assert.Equal("bold words", lfrm.Editor.Text.TrimEnd())
        ' Finding the RTF bold control word shows that the formatting survived the restart, not
        ' only the plain text.
        Assert.Contains("\b", lfrm.Editor.Rtf)
        ' A press on the second topic with no move over the tree before it opens that topic.
        Dim lnodSecond As TreeNode = lfrm.TreeView1.Nodes(1)
        ' The press lands two pixels inside the second node's bounds, so it hits that node's
        ' label.
        Raise(lfrm.TreeView1, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, lnodSecond.Bounds.X + 2, lnodSecond.Bounds.Y + 2, 0))
        Assert.Same(lnodSecond, lfrm.TreeView1.SelectedNode)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub NewBranchesRefuseABlankTitleOrATilde()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddRoot(lfrm, "   ")
        Assert.Equal(0, lfrm.TreeView1.Nodes.Count)
        ' Answers are used in order: the title with a tilde goes to the title prompt, and OK
        ' closes the dialog that follows the refusal.
        TestPad.Answer(TestPad.Typed("a~b"), TestPad.Clicked("OK"))
        lfrm._menuFileNewRoot.PerformClick()
        Assert.Equal(0, lfrm.TreeView1.Nodes.Count)

        AddRoot(lfrm, "Parent")
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        TestPad.Answer(TestPad.Typed("Child"))
        lfrm._menuFileNewBranch.PerformClick()
        Dim lnodChild As TreeNode = lfrm.TreeView1.Nodes(0).Nodes(0)
        Assert.Equal("Child", lnodChild.Text)
        Assert.Same(lnodChild, lfrm.TreeView1.SelectedNode)
        ' The join from child to parent through ParentTopicCode checks the stored link, not just
        ' the node's place in the tree.
        Assert.Equal("Parent", TestPad.PadValue("SELECT p.Title FROM Topics c JOIN Topics p ON p.TopicCode = c.ParentTopicCode WHERE c.Title = @v", "Child"))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub RenameAndDeleteKeepTheTreeAndThePadTogether()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddRoot(lfrm, "Parent")
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        ' AddChild leaves the new child selected, so the rename below applies to Child, not
        ' Parent.
        AddChild(lfrm, "Child")

        TestPad.Answer(TestPad.Typed("Renamed"))
        lfrm._menuItemRename.PerformClick()
        Assert.Equal("Renamed", lfrm.TreeView1.SelectedNode.Text)
        Assert.Equal(1L, TestPad.PadValue("SELECT count(*) FROM Topics WHERE Title = @v", "Renamed"))

        ' A topic with children is refused.
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        ' One answer closes the refusal, and Parent is still in the pad afterwards.
        TestPad.Answer(TestPad.Clicked("OK"))
        lfrm._menuItemDelete.PerformClick()
        Assert.Equal(1L, TestPad.PadValue("SELECT count(*) FROM Topics WHERE Title = @v", "Parent"))

        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0).Nodes(0)
        TestPad.Answer(TestPad.Clicked("Yes"))
        lfrm._menuItemDelete.PerformClick()
        Assert.Equal(0, lfrm.TreeView1.Nodes(0).Nodes.Count)
        ' The count falls to zero, so the row left the pad as well as the tree.
        Assert.Equal(0L, TestPad.PadValue("SELECT count(*) FROM Topics WHERE Title = @v", "Renamed"))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub DeleteBranchesRemovesTheTopicAndAllBelowIt()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddRoot(lfrm, "Keep")
        AddRoot(lfrm, "Top")
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(1)
        ' Each AddChild selects the node it adds, so Bottom goes under Middle and the branch is
        ' three deep.
        AddChild(lfrm, "Middle")
        AddChild(lfrm, "Bottom")
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(1)
        TestPad.Answer(TestPad.Clicked("Yes"))
        lfrm._menuItemDeleteBranches.PerformClick()
        Assert.Equal("Keep", Titles(lfrm.TreeView1.Nodes))
        ' Only one titled topic is left, so Middle and Bottom went with Top rather than staying in
        ' the pad.
        Assert.Equal(1L, TestPad.PadValue("SELECT count(*) FROM Topics WHERE Title <> @v", ""))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub RefreshReloadsThePadAndExpandAndCollapseAllReachEveryBranch()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddRoot(lfrm, "Top")
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        AddChild(lfrm, "Middle")
        AddChild(lfrm, "Bottom")
        ' The title changes only on the node, so Refresh showing Top again means the tree was
        ' rebuilt from the pad.
        lfrm.TreeView1.Nodes(0).Text = "Changed only on screen"
        lfrm._menuToolsRefresh.PerformClick()
        Assert.Equal("Top", lfrm.TreeView1.Nodes(0).Text)

        lfrm._menuToolsCollapseAll.PerformClick()
        Assert.False(lfrm.TreeView1.Nodes(0).IsExpanded)
        lfrm._menuToolsExpandAll.PerformClick()
        ' Middle, a child of the root, being expanded shows that Expand All reaches below the top
        ' level.
        Assert.True(lfrm.TreeView1.Nodes(0).Nodes(0).IsExpanded)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheSettingsAndRemindsOfTheTrial()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        lfrm.TreeView1.Width = 173
        Dim lfrmSeen As Form = Nothing
        ' The answer records whichever form closing shows and accepts it. The assert below
        ' requires that form to be the reminder.
        TestPad.Answer(Sub(f)
                           lfrmSeen = f
                           TestPad.Accept(f)
                       End Sub)
        lfrm.Close()
        Assert.IsType(Of frmRemind)(lfrmSeen)
        lfrm = TestPad.OpenWindow()
        ' The width set before closing is read back after the restart, so the settings were saved
        ' on close.
        Assert.Equal(173, lfrm.TreeView1.Width)
        TestPad.CloseWindow(lfrm)
    End Sub
End Class
