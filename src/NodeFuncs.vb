''' <summary>Tree node helpers.</summary>
Friend Module NodeFuncs

    ''' <summary>The level of the node's topic in the pad (a root is 1).</summary>
    Friend Function GetNodeDepth(ByVal objNode As TreeNode) As Integer
        Return CInt(HelpLinks.GetTopicLevel(objNode))
    End Function

End Module
