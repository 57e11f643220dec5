Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' The help-file links and the topic store behind the tree. A topic code is a numeric prefix, "T"
''' and a seven-digit topic number, for example "3T0000042". Every link to the same content has its
''' own code (and its own Topics row) but the same number, and the content is the TopicDetail row
''' keyed by the link code "T0000042".
''' </summary>
Friend Module HelpLinks

    ''' <summary>The help pages the program opens.</summary>
    Friend Enum HelpTopic As Integer
        Contents = 0
        Index = 1
        FindNodes = 2
        Create_Template = 3
        MenuEditDeleteTemplate = 4
        _Add_Topic_Bookmark = 5
        _Remove_Topic_Bookmark = 6
    End Enum

    ''' <summary>One Topics row as the tree needs it.</summary>
    Private Class TopicRow
        Friend Code As String
        Friend Title As String
        Friend ParentCode As String
        Friend ImgIdx As Integer
        Friend SeqNum As Integer
        Friend InUse As Boolean
    End Class

    ''' <summary>The LockingFlag of a topic nobody holds.</summary>
    Private Const UnlockedFlag As String = "UNLOCKED"

    ''' <summary>The stored content of a link code; Found is False when there is no TopicDetail row.</summary>
    Private Structure TopicDetailRow
        Dim Found As Boolean
        Dim Detail As String
        Dim TemplateID As String
        Dim LockingFlag As String
    End Structure

#Region " Help file "
    ''' <summary>The help: plain HTML pages in the Help folder beside the program.</summary>
    Friend Function HelpFilePath() As String
        Return Path.Combine(Path.GetDirectoryName(GetType(HelpLinks).Assembly.Location), "Help")
    End Function

    Friend Function HelpFileName() As String
        Return HelpFilePath()
    End Function

    Friend Function GetIPHelpFileName() As String
        Return HelpFilePath()
    End Function

    ''' <summary>The page of the help for a topic, e.g. "html/Create_Template.htm".</summary>
    Friend Function HelpContext(ByVal eTopic As HelpTopic) As String
        Return "html/" & eTopic.ToString.Trim("_"c) & ".htm"
    End Function

    Friend Function GetHelpIndex(ByVal eTopic As HelpTopic) As String
        Return HelpContext(eTopic)
    End Function

    Friend Function GetIPHelpTopic(ByVal eTopic As HelpTopic) As String
        Return HelpContext(eTopic)
    End Function

    ''' <summary>Writes the pad in use to the debug log, so a bug report made next carries it.</summary>
    Friend Sub AddPadDetailsToDebugLog()
        ProbHand.BugFuncs.AddDebugComment("Pad: " & gstrDataFileName & " DBID: " & lstrDBID & " Sort: " & gstrSortOrder & " Last topic: " & GetLastTopicNum())
    End Sub

    ''' <summary>True when a window with this caption is open, such as the modeless Find/Replace dialog.</summary>
    Friend Function IsDialogOpen(ByVal frmOwner As Form, ByVal strCaption As String) As Boolean
        For Each lfrm As Form In Application.OpenForms
            If lfrm IsNot frmOwner AndAlso lfrm.Visible AndAlso lfrm.Text = strCaption Then Return True
        Next
        Return False
    End Function

    ''' <summary>The icon file beside the program, or the form's own icon when it cannot be read.</summary>
    Friend Function GetIconFromFilename(ByVal frm As Form, ByVal strFileName As String) As Icon
        Try
            Return New Icon(Path.Combine(Application.StartupPath, strFileName))
        Catch
            Return frm.Icon
        End Try
    End Function
#End Region

#Region " Database helpers "
    ''' <summary>Runs one statement with its ? markers bound, in order, to the values.</summary>
    Friend Sub ExecuteWithValues(ByVal lcnDB As ADODB.Connection, ByVal strSQL As String, ByVal ParamArray values() As Object)
        Dim lcmd As New ADODB.Command
        lcmd.ActiveConnection = lcnDB
        lcmd.CommandText = strSQL
        For Each lobjValue As Object In values
            Dim lstrText As String = Convert.ToString(lobjValue)
            Dim lType As ADODB.DataTypeEnum = If(lstrText.Length > 255, ADODB.DataTypeEnum.adLongVarWChar, ADODB.DataTypeEnum.adVarWChar)
            lcmd.Parameters.Append(lcmd.CreateParameter("", lType, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, lstrText.Length), lobjValue))
        Next
        lcmd.Execute()
    End Sub

    Private Function ReadTopicRows() As List(Of TopicRow)
        Dim lcolRows As New List(Of TopicRow)
        For Each laRow As String() In DialogPadData.ReadRows("SELECT TopicCode, Title, ParentTopicCode, ImgIdx, SeqNum, InUse FROM Topics;", _
                                                             "TopicCode", "Title", "ParentTopicCode", "ImgIdx", "SeqNum", "InUse")
            Dim lRow As New TopicRow
            Dim lstrInUse As String = laRow(5).ToUpper
            lRow.Code = laRow(0).Trim
            lRow.Title = laRow(1)
            lRow.ParentCode = laRow(2).Trim
            lRow.ImgIdx = CInt(Val(laRow(3)))
            lRow.SeqNum = CInt(Val(laRow(4)))
            lRow.InUse = lstrInUse <> "0" AndAlso lstrInUse <> "FALSE"
            lcolRows.Add(lRow)
        Next
        Return lcolRows
    End Function

    ''' <summary>Reads the stored content of one link code (the recordset cannot take values, so the rows are scanned; the first match counts).</summary>
    Private Function ReadTopicDetail(ByVal strLinkCode As String) As TopicDetailRow
        Dim lDetail As New TopicDetailRow
        For Each laRow As String() In DialogPadData.ReadRows("SELECT TopicCode, Detail, TemplateID, LockingFlag FROM TopicDetail;", "TopicCode", "Detail", "TemplateID", "LockingFlag")
            If String.Equals(laRow(0).Trim, strLinkCode, StringComparison.OrdinalIgnoreCase) Then
                lDetail.Found = True
                lDetail.Detail = laRow(1)
                lDetail.TemplateID = laRow(2).Trim
                lDetail.LockingFlag = laRow(3)
                Exit For
            End If
        Next
        Return lDetail
    End Function

    ''' <summary>
    ''' Writes the content of a link code: updates its TopicDetail row when bFound (the caller has
    ''' just read the row), else adds the row.
    ''' </summary>
    Private Sub WriteTopicDetail(ByVal strLinkCode As String, ByVal bFound As Boolean, ByVal strDetail As String, ByVal strLockingFlag As String)
        Dim lcnDB As New ADODB.Connection
        lcnDB.Open(gstrConnectionString)
        Try
            If bFound Then
                ExecuteWithValues(lcnDB, "UPDATE TopicDetail SET Detail = ?, ByteLen = ?, LockingFlag = ? WHERE TopicCode = ?;", strDetail, Encoding.UTF8.GetByteCount(strDetail), strLockingFlag, strLinkCode)
            Else
                ExecuteWithValues(lcnDB, "INSERT INTO TopicDetail ( TopicCode, Detail, TemplateID, LockingFlag, ByteLen, Options ) Values(?, ?, '', ?, ?, 'Default');", strLinkCode, strDetail, strLockingFlag, Encoding.UTF8.GetByteCount(strDetail))
            End If
        Finally
            lcnDB.Close()
        End Try
    End Sub
#End Region

#Region " Topic codes "
    ''' <summary>The code the content is stored under: the part from the "T" on, e.g. "3T0000042" gives "T0000042".</summary>
    Friend Function GetLinkCode(ByVal strTopicCode As String) As String
        strTopicCode = (strTopicCode & "").Trim
        Dim lintT As Integer = strTopicCode.ToUpper.IndexOf("T"c)
        If lintT < 0 Then Return strTopicCode
        Return strTopicCode.Substring(lintT)
    End Function

    Friend Function GetTopicCodeText(ByVal strTopicCode As String) As String
        Return GetLinkCode(strTopicCode)
    End Function

    ''' <summary>The topic number of a code, e.g. 42 for "3T0000042".</summary>
    Private Function GetTopicNumber(ByVal strTopicCode As String) As Long
        Dim lstrLinkCode As String = GetLinkCode(strTopicCode)
        Return CLng(Val(lstrLinkCode.Substring(Math.Min(1, lstrLinkCode.Length))))
    End Function

    ''' <summary>The numeric prefix of a code, e.g. 3 for "3T0000042"; 0 when there is none.</summary>
    Private Function GetTopicPrefix(ByVal strTopicCode As String) As Long
        strTopicCode = (strTopicCode & "").Trim
        Return CLng(Val(strTopicCode.Substring(0, strTopicCode.Length - GetLinkCode(strTopicCode).Length)))
    End Function

    ''' <summary>The highest topic number used by any topic or stored content.</summary>
    Friend Function GetLastTopicNum() As Long
        Dim llngLast As Long = 0
        For Each lRow As TopicRow In ReadTopicRows()
            llngLast = Math.Max(llngLast, GetTopicNumber(lRow.Code))
        Next
        For Each laRow As String() In DialogPadData.ReadRows("SELECT TopicCode FROM TopicDetail;", "TopicCode")
            llngLast = Math.Max(llngLast, GetTopicNumber(laRow(0)))
        Next
        Return llngLast
    End Function

    Friend Function GetLastTopicNumber() As Long
        Return GetLastTopicNum()
    End Function

    ''' <summary>
    ''' A prefix no topic uses yet (one more than the highest), so a new link to existing content
    ''' gets a code of its own.
    ''' </summary>
    Friend Function GetNextTopicPrefix() As Long
        Dim llngPrefix As Long = 0
        For Each lRow As TopicRow In ReadTopicRows()
            llngPrefix = Math.Max(llngPrefix, GetTopicPrefix(lRow.Code))
        Next
        Return llngPrefix + 1
    End Function

    ''' <summary>The number of topics directly under a topic.</summary>
    Friend Function CountChildren(ByVal strTopicCode As String) As Integer
        strTopicCode = (strTopicCode & "").Trim
        Return ReadTopicRows().Where(Function(r) String.Equals(r.ParentCode, strTopicCode, StringComparison.OrdinalIgnoreCase)).Count()
    End Function

    ''' <summary>
    ''' The number of topics linked to this topic's content, this one included (1 = it is the only
    ''' one). The topic itself counts whether or not its row has already been deleted.
    ''' </summary>
    Friend Function CountContentLinks(ByVal strTopicCode As String) As String
        strTopicCode = (strTopicCode & "").Trim
        Dim lstrLinkCode As String = GetLinkCode(strTopicCode)
        Return CStr(1 + ReadTopicRows().Where(Function(r) String.Equals(GetLinkCode(r.Code), lstrLinkCode, StringComparison.OrdinalIgnoreCase) _
                                                 AndAlso Not String.Equals(r.Code, strTopicCode, StringComparison.OrdinalIgnoreCase)).Count())
    End Function
#End Region

#Region " Tree "
    ''' <summary>
    ''' Rebuilds the tree from the Topics rows: each node has the title as Text, the topic code as Tag
    ''' and ImgIdx as its icon; siblings are ordered by title ("ALPHA") or by SeqNum ("SEQNUM").
    ''' records gets one topic code per row, or a single empty value when the pad has no topics.
    ''' Nodes that were expanded stay expanded. With bInUseOnly, topics not InUse are left out.
    ''' </summary>
    Friend Sub PopulateTree(ByVal tvw As TreeView, ByRef records() As StringWrapper, ByVal bInUseOnly As Boolean, ByVal strSortOrder As String)
        Dim lcolExpanded As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim lcolNodes As New Dictionary(Of String, TreeNode)(StringComparer.OrdinalIgnoreCase)
        Dim lcolRows As List(Of TopicRow) = ReadTopicRows().Where(Function(r) r.InUse OrElse Not bInUseOnly).ToList

        For Each lobjNode As TreeNode In CollectAllNodes(tvw.Nodes)
            If lobjNode.IsExpanded Then lcolExpanded.Add(CStr(lobjNode.Tag) & "")
        Next
        If (strSortOrder & "").ToUpper = "SEQNUM" Then
            lcolRows = lcolRows.OrderBy(Function(r) r.SeqNum).ThenBy(Function(r) r.Title, StringComparer.CurrentCultureIgnoreCase).ToList
        Else
            lcolRows = lcolRows.OrderBy(Function(r) r.Title, StringComparer.CurrentCultureIgnoreCase).ThenBy(Function(r) r.SeqNum).ToList
        End If

        Dim lcolRowNodes As New List(Of TreeNode)
        For Each lRow As TopicRow In lcolRows
            Dim lobjNode As New TreeNode(lRow.Title)
            lobjNode.Tag = lRow.Code
            lobjNode.ImageIndex = lRow.ImgIdx
            lobjNode.SelectedImageIndex = lRow.ImgIdx
            lcolRowNodes.Add(lobjNode)
            If Not lcolNodes.ContainsKey(lRow.Code) Then lcolNodes.Add(lRow.Code, lobjNode)
        Next

        tvw.BeginUpdate()
        tvw.Nodes.Clear()
        For i As Integer = 0 To lcolRowNodes.Count - 1
            Dim lobjParent As TreeNode = Nothing
            Dim lstrParentCode As String = lcolRows(i).ParentCode
            ' A topic whose parent is missing is shown at the root rather than lost.
            If lstrParentCode <> "" AndAlso lcolNodes.TryGetValue(lstrParentCode, lobjParent) AndAlso lobjParent IsNot lcolRowNodes(i) Then
                lobjParent.Nodes.Add(lcolRowNodes(i))
            Else
                tvw.Nodes.Add(lcolRowNodes(i))
            End If
        Next
        For Each lobjNode As TreeNode In CollectAllNodes(tvw.Nodes)
            If lcolExpanded.Contains(CStr(lobjNode.Tag)) Then lobjNode.Expand()
        Next
        tvw.EndUpdate()

        Dim lcolCodes As List(Of String) = lcolRows.Select(Function(r) r.Code).ToList
        If lcolCodes.Count = 0 Then lcolCodes.Add("")
        ReDim records(lcolCodes.Count - 1)
        For i As Integer = 0 To lcolCodes.Count - 1
            records(i).Value = lcolCodes(i)
        Next
    End Sub

    Friend Sub LoadTree(ByVal tvw As TreeView, ByRef records() As StringWrapper, ByVal bInUseOnly As Boolean, ByVal strSortOrder As String)
        PopulateTree(tvw, records, bInUseOnly, strSortOrder)
    End Sub

    Friend Function CollectAllNodes(ByVal nodes As TreeNodeCollection) As List(Of TreeNode)
        Dim lcolAll As New List(Of TreeNode)
        For Each lobjNode As TreeNode In nodes
            lcolAll.Add(lobjNode)
            lcolAll.AddRange(CollectAllNodes(lobjNode.Nodes))
        Next
        Return lcolAll
    End Function

    ''' <summary>
    ''' Selects (and shows) the node of a topic code; when no node has that code, the first node
    ''' linked to the same content. Selecting raises AfterSelect, which loads the topic in the normal
    ''' view; for the normal view the pad is brought there and the topic loaded from any other view.
    ''' </summary>
    Friend Sub SelectTopicNode(ByVal strTopicCode As String, ByVal tvw As TreeView, ByVal eLayout As PadForm.PadLayout)
        strTopicCode = (strTopicCode & "").Trim
        If strTopicCode = "" Then Exit Sub
        Dim lcolAll As List(Of TreeNode) = CollectAllNodes(tvw.Nodes)
        Dim lobjNode As TreeNode = lcolAll.FirstOrDefault(Function(n) String.Equals(CStr(n.Tag) & "", strTopicCode, StringComparison.OrdinalIgnoreCase))
        If lobjNode Is Nothing Then
            lobjNode = lcolAll.FirstOrDefault(Function(n) String.Equals(GetLinkCode(CStr(n.Tag)), GetLinkCode(strTopicCode), StringComparison.OrdinalIgnoreCase))
        End If
        If lobjNode Is Nothing Then Exit Sub
        lobjNode.EnsureVisible()
        tvw.SelectedNode = lobjNode
        If eLayout = PadForm.PadLayout.Normal AndAlso TypeOf tvw.FindForm() Is PadForm Then CType(tvw.FindForm(), PadForm).ShowSelectedTopic()
    End Sub

    Friend Sub LooptoNode(ByVal strTopicCode As String, ByVal tvw As TreeView, ByVal eLayout As PadForm.PadLayout)
        SelectTopicNode(strTopicCode, tvw, eLayout)
    End Sub

    ''' <summary>
    ''' The level a topic has in the pad (a root is 1), followed up its parents in the Topics table,
    ''' so a parent change already written counts. 0 for no node; the tree level for a node not stored.
    ''' </summary>
    Friend Function GetTopicLevel(ByVal objNode As TreeNode) As Long
        If objNode Is Nothing Then Return 0
        Dim lcolParents As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each lRow As TopicRow In ReadTopicRows()
            lcolParents(lRow.Code) = lRow.ParentCode
        Next
        Dim lstrCode As String = (CStr(objNode.Tag) & "").Trim
        If Not lcolParents.ContainsKey(lstrCode) Then Return objNode.Level + 1
        Dim llngLevel As Long = 0
        ' The count stops at the number of topics, so a loop of parents cannot run for ever.
        Do While lstrCode <> "" AndAlso lcolParents.ContainsKey(lstrCode) AndAlso llngLevel < lcolParents.Count
            llngLevel += 1
            lstrCode = lcolParents(lstrCode)
        Loop
        Return llngLevel
    End Function

    ''' <summary>The number of child nodes.</summary>
    Friend Function GetMaxChildren(ByVal objNode As TreeNode) As Integer
        If objNode Is Nothing Then Return 0
        Return objNode.Nodes.Count
    End Function

    ''' <summary>True when a strict ancestor of the node has this topic code (the node is inside that topic's branch).</summary>
    Friend Function IsDescendantOfTopic(ByVal objNode As TreeNode, ByVal strTopicCode As String) As Boolean
        Dim lobjParent As TreeNode = objNode.Parent
        Do While lobjParent IsNot Nothing
            If String.Equals(CStr(lobjParent.Tag) & "", strTopicCode & "", StringComparison.OrdinalIgnoreCase) Then Return True
            lobjParent = lobjParent.Parent
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Adds the node, its descendants and (unless bThisBranchOnly) its following siblings with theirs
    ''' to the array, in tree order. iCounter is the last index filled (start it at -1); the array
    ''' grows when it is too small.
    ''' </summary>
    Friend Sub CollectSubtreeNodes(ByVal objFirst As TreeNode, ByRef aNodes() As TreeNode, ByRef iCounter As Integer, ByVal bThisBranchOnly As Boolean)
        Dim lobjNode As TreeNode = objFirst
        Do While lobjNode IsNot Nothing
            iCounter += 1
            If aNodes Is Nothing Then
                ReDim aNodes(iCounter)
            ElseIf iCounter > aNodes.GetUpperBound(0) Then
                ReDim Preserve aNodes(iCounter)
            End If
            aNodes(iCounter) = lobjNode
            If lobjNode.Nodes.Count > 0 Then CollectSubtreeNodes(lobjNode.Nodes(0), aNodes, iCounter, False)
            If bThisBranchOnly Then Exit Do
            lobjNode = lobjNode.NextNode
        Loop
    End Sub
#End Region

#Region " Topic content "
    ''' <summary>
    ''' Stores a new topic: its Topics row, and its content copied from the topic strSourceCode or,
    ''' without one, new content (empty, with strTemplateID as its template). strLockingFlag gets the
    ''' new content's LockingFlag.
    ''' </summary>
    Friend Sub AddNewTopic(ByVal lngLevel As Long, ByVal strTitle As String, ByVal strNewCode As String, ByVal strParentCode As String, _
                           ByVal strSourceCode As String, ByVal intImgIdx As Integer, ByVal strTemplateID As String, _
                           ByRef strLockingFlag As String, ByVal intSeqNum As Integer, ByVal strOptions As String)
        Dim lstrLinkCode As String = GetLinkCode(strNewCode)
        Dim lSource As TopicDetailRow
        If (strSourceCode & "") <> "" Then lSource = ReadTopicDetail(GetLinkCode(strSourceCode))
        Dim lExisting As TopicDetailRow = ReadTopicDetail(lstrLinkCode)
        Dim lcnDB As New ADODB.Connection
        lcnDB.Open(gstrConnectionString)
        Try
            ExecuteWithValues(lcnDB, "INSERT INTO Topics ( [Level], Title, TopicCode, ParentTopicCode, SeqNum, InUse, ImgIdx ) Values(?, ?, ?, ?, ?, True, ?);", _
                              lngLevel, strTitle, strNewCode, strParentCode & "", intSeqNum, intImgIdx)
            ' A new link code gets content (a copy of strSourceCode's, or new); content already stored is kept.
            If Not lExisting.Found Then
                If lSource.Found Then
                    ExecuteWithValues(lcnDB, "INSERT INTO TopicDetail ( TopicCode, Detail, TemplateID, LockingFlag, ByteLen, Options ) Values(?, ?, ?, ?, ?, ?);", _
                                      lstrLinkCode, lSource.Detail, lSource.TemplateID, Unlock(lSource.LockingFlag), Encoding.UTF8.GetByteCount(lSource.Detail), strOptions)
                Else
                    ExecuteWithValues(lcnDB, "INSERT INTO TopicDetail ( TopicCode, Detail, TemplateID, LockingFlag, ByteLen, Options ) Values(?, '', ?, ?, -1, ?);", _
                                      lstrLinkCode, strTemplateID & "", Unlock(""), strOptions)
                End If
            End If
        Finally
            lcnDB.Close()
        End Try
        ' Content added here was stored unlocked.
        strLockingFlag = If(lExisting.Found, LockingText(lExisting.LockingFlag), Unlock(""))
    End Sub

    ''' <summary>The LockingFlag value of a topic nobody holds.</summary>
    Friend Function Unlock(ByVal strLockingFlag As String) As String
        Return UnlockedFlag
    End Function

    ''' <summary>A stored LockingFlag as the topic's locking text: a blank one means unlocked.</summary>
    Private Function LockingText(ByVal strLockingFlag As String) As String
        Dim lstrFlag As String = strLockingFlag & ""
        If lstrFlag.Trim = "" Then Return Unlock("")
        Return lstrFlag
    End Function

    ''' <summary>The LockingFlag stored for a link code, or the unlocked value when it has none.</summary>
    Friend Function GetLockingText(ByVal strLinkCode As String) As String
        Return LockingText(ReadTopicDetail(strLinkCode).LockingFlag)
    End Function

    ''' <summary>
    ''' The template file of a template ID from the user's template list ("FileName" of the entry
    ''' with that "ID"), else the shipped template form with that ID; bProgramTemplate tells a shipped
    ''' template ("SYSTEM:" name) from a user one. Empty when the ID is unknown.
    ''' </summary>
    Private Function LookupTemplateFile(ByVal strTemplateID As String, ByRef bProgramTemplate As Boolean) As String
        Dim lobjConfig As New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.User_UserPreferences, lstrDBID)
        For j As Integer = 0 To CInt(Val(lobjConfig.GetValue("ItemCount", "0")))
            If String.Equals(lobjConfig.GetValue("ID" & j.ToString, "").Trim, strTemplateID.Trim, StringComparison.OrdinalIgnoreCase) Then
                Dim lstrFile As String = lobjConfig.GetValue("FileName" & j.ToString, "")
                bProgramTemplate = lstrFile.ToUpper.Contains("SYSTEM:")
                Return Regex.Replace(lstrFile, "SYSTEM:", "", RegexOptions.IgnoreCase)
            End If
        Next
        ' The shipped template forms need not be in the list.
        Dim laForms() As IPTemplates._main.resources = Nothing
        Call New IPTemplates._main().HTMLForms(laForms)
        For Each lobjForm As IPTemplates._main.resources In laForms
            If String.Equals(lobjForm.ID, strTemplateID.Trim, StringComparison.OrdinalIgnoreCase) Then
                bProgramTemplate = True
                Return lobjForm.FileName
            End If
        Next
        Return ""
    End Function

    ''' <summary>Puts stored text into the editor: RTF as RTF, anything else as plain text.</summary>
    Private Sub SetEditorText(ByVal rtb As WinOnly.ExRichTextBox, ByVal strDetail As String)
        ' The caret goes to the start first: a selection left past the new text's end breaks the box.
        rtb.Select(0, 0)
        If DialogPadData.IsRtf(strDetail) Then
            rtb.Rtf = strDetail
        Else
            rtb.Text = strDetail.Trim
        End If
    End Sub

    ''' <summary>
    ''' Loads a topic's content. RTF goes into the editor, which is shown. A template topic gives its
    ''' template file in strDocument (with bProgramTemplate) and its field values in strFieldData, for
    ''' the caller to show in the browser and fill once the page has loaded; the browser is shown.
    ''' Returns the topic's LockingFlag.
    ''' </summary>
    Friend Function UpdateDBToRTFB(ByVal strLinkCode As String, ByVal rtb As WinOnly.ExRichTextBox, ByVal objBrowser As WinOnly.WebOCHostCtrl, ByVal frm As PadForm, _
                                   ByRef strDocument As String, ByRef bProgramTemplate As Boolean, ByRef strFieldData As String, ByVal lngNodeLevel As Integer) As String
        Dim lDetail As TopicDetailRow = ReadTopicDetail(strLinkCode)
        strDocument = ""
        bProgramTemplate = False
        strFieldData = ""
        If lDetail.TemplateID <> "" Then strDocument = LookupTemplateFile(lDetail.TemplateID, bProgramTemplate)
        If strDocument <> "" Then
            strFieldData = lDetail.Detail
            frm.ShowBrowser()
        Else
            SetEditorText(rtb, lDetail.Detail & "")
            frm.ShowRtf()
        End If
        Return LockingText(lDetail.LockingFlag)
    End Function

    ''' <summary>
    ''' Like UpdateDBToRTFB without switching the view: for a topic just given a template, gives the
    ''' template file (when strDocument is empty) and the field values to fill in; bTopicSaved is set.
    ''' </summary>
    Friend Function ReadTemplateDetail(ByVal strLinkCode As String, ByVal rtb As RichTextBox, ByVal objBrowser As WinOnly.WebOCHostCtrl, ByVal frm As PadForm, _
                                    ByRef strDocument As String, ByRef bTopicSaved As Boolean, ByRef strFieldData As String, ByVal lngNodeLevel As Integer) As String
        Dim lDetail As TopicDetailRow = ReadTopicDetail(strLinkCode)
        Dim lbooProgram As Boolean
        If strDocument = "" AndAlso lDetail.TemplateID <> "" Then strDocument = LookupTemplateFile(lDetail.TemplateID, lbooProgram)
        ' RTF text has no field values, so nothing is filled in from it.
        strFieldData = If(DialogPadData.IsRtf(lDetail.Detail & ""), "", lDetail.Detail & "")
        bTopicSaved = lDetail.Found
        Return LockingText(lDetail.LockingFlag)
    End Function

    ''' <summary>
    ''' Saves the topic shown: the editor's RTF, or for a template topic the values of the page's form
    ''' fields (strLastFieldData, the values last put into the page, when they cannot be read).
    ''' </summary>
    Friend Sub UpdateRTFToDB(ByVal strLinkCode As String, ByVal rtb As RichTextBox, ByVal objBrowser As WinOnly.WebOCHostCtrl, ByVal strLockingFlag As String, ByVal strLastFieldData As String)
        If (strLinkCode & "") = "" Then Exit Sub
        Dim lDetail As TopicDetailRow = ReadTopicDetail(strLinkCode)
        Dim lstrDetail As String
        If lDetail.TemplateID = "" Then
            lstrDetail = rtb.Rtf
        Else
            ' A page still loading gets the topic's values only when it completes, so it is waited for.
            WinOnly.WinOnly.WaitForBrowser(objBrowser)
            lstrDetail = ReadHTMLFields(objBrowser)
            If lstrDetail = "" Then lstrDetail = strLastFieldData & ""
            If lstrDetail = "" Then Exit Sub
        End If
        WriteTopicDetail(strLinkCode, lDetail.Found, lstrDetail, LockingText(strLockingFlag))
    End Sub
#End Region

#Region " Template pages "
    ''' <summary>
    ''' Each form field of the page as &lt;name reversed&gt;value&lt;/name reversed&gt;, the form the
    ''' field values are stored in. Empty when the page has no forms or cannot be read.
    ''' </summary>
    Private Function ReadHTMLFields(ByVal objBrowser As WinOnly.WebOCHostCtrl) As String
        Dim lsbData As New StringBuilder
        Try
            Dim lcolForms As Object = objBrowser.HtmlDocument.forms
            For i As Integer = 0 To lcolForms.length - 1
                Dim lobjForm As Object = lcolForms.item(i, i)
                For k As Integer = 0 To lobjForm.length - 1
                    Dim lobjField As Object = lobjForm.elements(k)
                    Dim lstrName As String = lobjField.name & ""
                    If lstrName <> "" Then
                        Dim lstrTag As String = AppBasic.strman.Reverse(lstrName)
                        lsbData.Append("<" & lstrTag & ">" & lobjField.value & "" & "</" & lstrTag & ">")
                    End If
                Next
            Next
        Catch
            Return ""
        End Try
        Return lsbData.ToString
    End Function

    ''' <summary>
    ''' Fills the page's form fields from stored values: each &lt;tag&gt;value&lt;/tag&gt; goes into the
    ''' field whose name is the tag reversed.
    ''' </summary>
    Friend Sub ReplaceHTML(ByVal strFieldData As String, ByVal objBrowser As WinOnly.WebOCHostCtrl)
        Dim lcolValues As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each lobjMatch As Match In Regex.Matches(strFieldData & "", "<([^<>/\s]+)>(.*?)</\1>", RegexOptions.Singleline)
            lcolValues(AppBasic.strman.Reverse(lobjMatch.Groups(1).Value)) = lobjMatch.Groups(2).Value
        Next
        Try
            Dim lcolForms As Object = objBrowser.HtmlDocument.forms
            For i As Integer = 0 To lcolForms.length - 1
                Dim lobjForm As Object = lcolForms.item(i, i)
                For k As Integer = 0 To lobjForm.length - 1
                    Dim lobjField As Object = lobjForm.elements(k)
                    Dim lstrValue As String = Nothing
                    If lcolValues.TryGetValue(lobjField.name & "", lstrValue) Then lobjField.value = lstrValue
                Next
            Next
        Catch
            ' No page is loaded, so there is nothing to fill.
        End Try
    End Sub
#End Region

End Module
