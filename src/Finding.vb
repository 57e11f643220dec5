''' <summary>
''' The pad search behind the search box: TitleSearch and DetailsSearch each add one group of
''' matching topics (node text = title, tag = topic code) to the results tree. Matching ignores
''' case; the note text is searched as plain text.
''' </summary>
Friend Class Finding

    Friend Sub TitleSearch(ByVal results As TreeView, ByVal searchText As String)
        Dim group As New TreeNode("Titles containing """ & searchText & """")
        For Each row As String() In DialogPadData.ReadRows("SELECT TopicCode, Title FROM Topics ORDER BY Title;", "TopicCode", "Title")
            If Matches(row(1), searchText) Then group.Nodes.Add(ResultNode(row(0), row(1)))
        Next
        AddGroup(results, group)
    End Sub

    ''' <summary>
    ''' The progress panel counts through the topics and is reset to 0 at the end. The search box's
    ''' Cancel button (handled during DoEvents) sets gintThreadEnd to 1, which stops the search there.
    ''' </summary>
    Friend Sub DetailsSearch(ByVal results As TreeView, ByVal progress As AppBasic.ProgressPanel, ByVal searchText As String)
        Dim group As New TreeNode("Notes containing """ & searchText & """")
        Dim topics As List(Of String()) = DialogPadData.ReadRows("SELECT TopicCode, Title FROM Topics ORDER BY Title;", "TopicCode", "Title")
        Dim details As Dictionary(Of String, String) = DialogPadData.ReadDetails()
        progress.Minimum = 0
        progress.Maximum = Math.Max(1, topics.Count)
        progress.Value = 0
        Base.gintThreadEnd = 0
        For Each row As String() In topics
            If Matches(DialogPadData.PlainText(DialogPadData.DetailOf(details, row(0))), searchText) Then group.Nodes.Add(ResultNode(row(0), row(1)))
            progress.Increment(1)
            Application.DoEvents()
            If Base.gintThreadEnd = 1 Then Exit For
        Next
        progress.Value = 0
        AddGroup(results, group)
    End Sub

    Private Shared Function Matches(ByVal text As String, ByVal searchText As String) As Boolean
        Return searchText <> "" AndAlso text.IndexOf(searchText, StringComparison.CurrentCultureIgnoreCase) >= 0
    End Function

    Private Shared Function ResultNode(ByVal topicCode As String, ByVal title As String) As TreeNode
        Dim n As New TreeNode(title)
        n.Tag = topicCode
        Return n
    End Function

    Private Shared Sub AddGroup(ByVal results As TreeView, ByVal group As TreeNode)
        group.Text &= " (" & group.Nodes.Count & ")"
        results.Nodes.Add(group)
        group.Expand()
    End Sub

End Class
