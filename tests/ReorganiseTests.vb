Imports Xunit

''' <summary>Reorganising topics: drag and drop, move to root, up/down, properties, startup topic.</summary>
Public Class ReorganiseTests
    ''' <summary>
    ''' Writes the tree as nested titles, so roots A, B and C with A1 and A2 under A give
    ''' "A(A1,A2),B,C".
    ''' </summary>
    Private Shared Function Shape(ByVal nodes As TreeNodeCollection) As String
        Return String.Join(",", nodes.Cast(Of TreeNode)().Select(Function(n) n.Text & If(n.Nodes.Count > 0, "(" & Shape(n.Nodes) & ")", "")))
    End Function

    Private Shared Function Tree(ByVal frm As PadForm) As String
        Return Shape(frm.TreeView1.Nodes)
    End Function

    Private Shared Function Find(ByVal frm As PadForm, ByVal strPath As String) As TreeNode
        ' Paths join titles with the tree's separator, as in "B\A\A1". First takes the earliest
        ' match in depth-first order and throws when there is none.
        Return All(frm.TreeView1.Nodes).First(Function(n) n.FullPath = strPath)
    End Function

    Private Shared Function All(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(All(n.Nodes)))
    End Function

    ''' <summary>Roots A, B and C; A has the children A1 and A2.</summary>
    Private Shared Function FiveTopics() As PadForm
        ' Each two-letter title reselects the first root, A, before AddChild. AddChild leaves the
        ' new child selected, so A2 would otherwise go under A1.
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        For Each lstrTitle As String In {"A", "B", "C", "A1", "A2"}
            If lstrTitle.Length > 1 Then lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
            If lstrTitle.Length > 1 Then AddChild(lfrm, lstrTitle) Else AddRoot(lfrm, lstrTitle)
        Next
        Return lfrm
    End Function

    ''' <summary>Drags over the tree, drops as OnTreeDragDrop does and clicks the drop menu's item, which then closes; True when it was enabled.</summary>
    Private Shared Function Drop(ByVal frm As PadForm, ByVal strDragged As String, ByVal strTarget As String, ByVal item As MenuItem) As Boolean
        Dim lptOver As Point = frm.TreeView1.PointToScreen(Find(frm, strTarget).Bounds.Location)
        Raise(frm.TreeView1, "OnDragOver", New DragEventArgs(New DataObject(Find(frm, strDragged)), 0, lptOver.X, lptOver.Y, DragDropEffects.Move, DragDropEffects.Move))
        ' The private fields the drop handler would fill are set by reflection. OnPopup then sets
        ' which menu items are enabled for this pair, so Enabled is read before the click.
        GetType(PadForm).GetField("DraggedNode", Hidden).SetValue(frm, Find(frm, strDragged))
        frm.TreeView1.SelectedNode = Find(frm, strTarget)
        GetType(PadForm).GetField("DropTargetNode", Hidden).SetValue(frm, frm.TreeView1.SelectedNode)
        Raise(frm._contextMenuNodeDrag, "OnPopup", EventArgs.Empty)
        Drop = item.Enabled
        item.PerformClick()
        Raise(frm._contextMenuNodeDrag, "OnCollapse", EventArgs.Empty)
    End Function

    ''' <summary>
    ''' Moving to the first root afterwards is what saves the text. For a path that is itself the
    ''' first root, the selection would not change.
    ''' </summary>
    Private Shared Sub Write(ByVal frm As PadForm, ByVal strPath As String, ByVal strText As String)
        frm.TreeView1.SelectedNode = Find(frm, strPath)
        frm.Editor.Focus()
        frm.Editor.Text = strText
        frm.TreeView1.Focus()
        frm.TreeView1.SelectedNode = frm.TreeView1.Nodes(0)
    End Sub

    ''' <summary>
    ''' Selecting the topic loads its text, and trailing whitespace is trimmed.
    ''' </summary>
    Private Shared Function Read(ByVal frm As PadForm, ByVal strPath As String) As String
        frm.TreeView1.SelectedNode = Find(frm, strPath)
        Return frm.Editor.Text.TrimEnd()
    End Function

    Private Shared Function RootSeqNums() As String
        ' Gives root titles in alphabetical order, each followed by its SeqNum, as in
        ' "A10,B20,C30".
        Return CStr(TestPad.PadValue("SELECT group_concat(Title || SeqNum) FROM (SELECT * FROM Topics WHERE ParentTopicCode = @v ORDER BY Title)", ""))
    End Function

    <Fact>
    Public Sub MoveDropsReparentTheBranchAndSurviveARestart()
        Dim lfrm As PadForm = FiveTopics()
        ' Moving A under B gives "B(A(A1,A2)),C". Moving C's branch under A1 then leaves a single
        ' root, "B(A(A1(C),A2))".
        Assert.True(Drop(lfrm, "A", "B", lfrm._menuNodeMoveHere))
        Assert.True(Drop(lfrm, "C", "B\A\A1", lfrm._menuMoveBranchHere))
        Assert.Equal("B(A(A1(C),A2))", Tree(lfrm))
        ' Dragged over the tree's top edge with the top topic selected, the selection stays on it.
        lfrm.TreeView1.SelectedNode = Find(lfrm, "B")
        ' The drag stays at the tree's top edge for two drag-over events while B, the top topic,
        ' is selected.
        Dim lptTop As Point = lfrm.PointToScreen(New Point(0, lfrm.TreeView1.Location.Y))
        For lintOver As Integer = 1 To 2
            Raise(lfrm.TreeView1, "OnDragOver", New DragEventArgs(New DataObject(Find(lfrm, "B\A\A2")), 0, lptTop.X, lptTop.Y, DragDropEffects.Move, DragDropEffects.Move))
        Next
        Assert.Same(Find(lfrm, "B"), lfrm.TreeView1.SelectedNode)
        Raise(lfrm._contextMenuNodeDrag, "OnCollapse", EventArgs.Empty)
        TestPad.CloseWindow(lfrm)
        lfrm = TestPad.OpenWindow()
        ' The same shape after reopening shows that the moves were written to the pad.
        Assert.Equal("B(A(A1(C),A2))", Tree(lfrm))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub LinkDropsShareTheTextAndCopyDropsGetTheirOwn()
        Dim lfrm As PadForm = FiveTopics()
        Write(lfrm, "A\A1", "one")
        Drop(lfrm, "A", "C", lfrm._menuNodeCopyHere)
        Drop(lfrm, "A", "B", lfrm._menuNodeLinkHere)
        Drop(lfrm, "A\A1", "C", lfrm._menuCopyBranchHere)
        Drop(lfrm, "A\A1", "B", lfrm._menuLinkBranchHere)
        Assert.Equal("A(A1,A2),B(A(A1,A2),A1),C(A(A1,A2),A1)", Tree(lfrm))
        ' Copies add detail rows (A, A1, A2, A1); links add none.
        Assert.Equal(9L, TestPad.PadValue("SELECT count(*) FROM TopicDetail WHERE @v = ''", ""))
        ' Writing through the original shows in both links under B but in neither copy under C.
        Write(lfrm, "A\A1", "changed")
        Assert.Equal("changed", Read(lfrm, "B\A\A1"))
        Assert.Equal("changed", Read(lfrm, "B\A1"))
        Assert.Equal("one", Read(lfrm, "C\A\A1"))
        Assert.Equal("one", Read(lfrm, "C\A1"))

        ' Deleting one of the links keeps the text for the others.
        lfrm.TreeView1.SelectedNode = Find(lfrm, "A\A1")
        TestPad.Answer(TestPad.Clicked("Yes"))
        lfrm._menuItemDelete.PerformClick()
        Assert.Equal("changed", Read(lfrm, "B\A1"))
        TestPad.CloseWindow(lfrm)
        lfrm = TestPad.OpenWindow()
        ' After the restart only the original A has lost A1; the links and copies keep theirs.
        Assert.Equal("A(A2),B(A(A1,A2),A1),C(A(A1,A2),A1)", Tree(lfrm))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub CopiesAndLinksSitOneLevelBelowTheirNewParentAndTheNextClickOpensItsTopic()
        Dim lfrm As PadForm = FiveTopics()
        Write(lfrm, "A\A2", "two")
        ' C goes under B first, so A's link and copy land two levels down, under B\C.
        Drop(lfrm, "C", "B", lfrm._menuNodeMoveHere)
        Drop(lfrm, "A", "B\C", lfrm._menuNodeLinkHere)
        Drop(lfrm, "A", "B\C", lfrm._menuNodeCopyHere)
        ' The topic shown is the one selected, where the next save goes.
        Assert.EndsWith(lfrm.TreeView1.SelectedNode.FullPath, lfrm.StatusBarControl.Panels(0).Text)
        ' Counts topics whose Level is not one more than their parent's. ifnull gives 0 when there
        ' is no parent, so roots must be at level 1.
        Assert.Equal(0L, TestPad.PadValue("SELECT count(*) FROM Topics t LEFT JOIN Topics p ON t.ParentTopicCode = p.TopicCode WHERE t.Level <> ifnull(p.Level, 0) + 1 AND @v = ''", ""))
        ' ClickTopic opens A\A2 by a click, so its text, not the last shown topic's, fills the
        ' editor.
        TestPad.ClickTopic(lfrm, Find(lfrm, "A\A2"))
        Assert.Equal("two", lfrm.Editor.Text.TrimEnd())
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub DroppingATopicOnItselfOrItsOwnDescendantIsRefused()
        Dim lfrm As PadForm = FiveTopics()
        Drop(lfrm, "A", "C", lfrm._menuNodeMoveHere)
        ' After the first drop, C\A\A1 is C's grandchild, and the move item is disabled for it.
        Assert.False(Drop(lfrm, "C", "C\A\A1", lfrm._menuNodeMoveHere))
        ' Dropping C on itself leaves the tree as it was.
        Drop(lfrm, "C", "C", lfrm._menuNodeMoveHere)
        Assert.Equal("B,C(A(A1,A2))", Tree(lfrm))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub MoveToRootMakesTheTopicARoot()
        Dim lfrm As PadForm = FiveTopics()
        lfrm.TreeView1.SelectedNode = Find(lfrm, "A\A2")
        TestPad.Answer(TestPad.Clicked("Yes"))
        lfrm._menuItemMoveToRoot.PerformClick()
        Assert.Equal("A(A1),A2,B,C", Tree(lfrm))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub MoveUpDownTopAndBottomReorderBySequence()
        Dim lfrm As PadForm = FiveTopics()
        lfrm.TreeView1.SelectedNode = Find(lfrm, "C")
        TestPad.Answer(TestPad.Clicked("Yes"))
        ' Yes answers the question about switching to sequence order, which is stored as SEQNUM. C
        ' then moves above B.
        ClickButton(lfrm, 1, "Move Up")
        Assert.Equal("SEQNUM", AppBasic.apphealth.GetSetting("Tree Sort Order", ""))
        Assert.Equal("A(A1,A2),C,B", Tree(lfrm))
        ' Only one answer was queued, so the later moves ask nothing. Up puts C first, down undoes
        ' that, bottom sends C last and top brings it back.
        lfrm._menuItemMoveBranchUp.PerformClick()
        Assert.Equal("C,A(A1,A2),B", Tree(lfrm))
        lfrm._menuItemMoveBranchDown.PerformClick()
        Assert.Equal("A(A1,A2),C,B", Tree(lfrm))
        lfrm._menuItemMoveBranchBottom.PerformClick()
        Assert.Equal("A(A1,A2),B,C", Tree(lfrm))
        lfrm._menuItemMoveBranchTop.PerformClick()
        Assert.Equal("C,A(A1,A2),B", Tree(lfrm))
        Assert.Same(Find(lfrm, "C"), lfrm.TreeView1.SelectedNode)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub SeqNumSwapsStopAtTheEndsAndANoToSequenceOrderMovesNothing()
        Dim lfrm As PadForm = FiveTopics()
        lfrm.TreeView1.SelectedNode = Find(lfrm, "C")
        ' Answering No leaves the sequence numbers as they were, in steps of 10.
        TestPad.Answer(TestPad.Clicked("No"))
        lfrm._menuItemMoveBranchUp.PerformClick()
        Assert.Equal("A10,B20,C30", RootSeqNums())
        TestPad.Answer(TestPad.Clicked("Yes"))
        ' Down on the last root and up on the first change nothing. Down on A then swaps its
        ' SeqNum with B's.
        lfrm._menuItemMoveBranchDown.PerformClick()
        lfrm.TreeView1.SelectedNode = Find(lfrm, "A")
        lfrm._menuItemMoveBranchUp.PerformClick()
        Assert.Equal("A10,B20,C30", RootSeqNums())
        lfrm._menuItemMoveBranchDown.PerformClick()
        Assert.Equal("A20,B10,C30", RootSeqNums())
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub BranchPropertiesShowsAndSavesTitleAndIcon()
        Dim lfrm As PadForm = FiveTopics()
        lfrm.TreeView1.SelectedNode = Find(lfrm, "B")
        Dim lstrShown As String = ""
        TestPad.Answer(Sub(f)
                           Dim laBox = TestPad.AllControls(f).OfType(Of TextBox)().ToList()
                           ' The first text box holds the title and the second holds the value
                           ' kept in the node's Tag.
                           lstrShown = laBox(0).Text & " " & laBox(1).Text
                           laBox(0).Text = "Bee"
                           ' Choosing the fourth icon, index 3, sets the node's ImageIndex to 3.
                           ' The new title Bee still sorts between A and C.
                           TestPad.AllControls(f).OfType(Of ListView)().First().Items(3).Selected = True
                           TestPad.Accept(f)
                       End Sub)
        lfrm._menuItemProperties.PerformClick()
        Assert.Equal("B " & CStr(Find(lfrm, "Bee").Tag), lstrShown)
        Assert.Equal("A(A1,A2),Bee,C", Tree(lfrm))
        Assert.Equal(3, lfrm.TreeView1.SelectedNode.ImageIndex)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub TheStartupTopicIsShownAtTheNextStart()
        Dim lfrm As PadForm = FiveTopics()
        Write(lfrm, "A\A2", "start here")
        lfrm.TreeView1.SelectedNode = Find(lfrm, "A\A2")
        TestPad.Answer(TestPad.Clicked("OK"))
        lfrm._menuItemSetAsStartup.PerformClick()
        ' C is selected before closing, so a reopened window showing A\A2 comes from the startup
        ' setting, not from the last selection.
        lfrm.TreeView1.SelectedNode = Find(lfrm, "C")
        TestPad.CloseWindow(lfrm)
        lfrm = TestPad.OpenWindow()
        Assert.Equal("A\A2", lfrm.TreeView1.SelectedNode.FullPath)
        Assert.Equal("start here", lfrm.Editor.Text.TrimEnd())
        TestPad.CloseWindow(lfrm)
    End Sub
End Class
