''' <summary>
''' Pad reads and writes shared by the program's dialogs (properties, find, print, export,
''' import, rapid entry). Values always go in as parameters.
''' </summary>
Friend Module DialogPadData

    Friend Function OpenPad() As ADODB.Connection
        Dim lcnDB As New ADODB.Connection
        lcnDB.Open(Base.gstrConnectionString)
        Return lcnDB
    End Function

    ''' <summary>
    ''' Reads every row of a fixed query (no values in it) as text, one array per row in the order
    ''' of columns. A Null reads as "".
    ''' </summary>
    Friend Function ReadRows(ByVal sql As String, ByVal ParamArray columns() As String) As List(Of String())
        Dim lcnDB As ADODB.Connection = OpenPad()
        Dim lrs As New ADODB.Recordset
        Dim rows As New List(Of String())
        Try
            lrs.Open(sql, lcnDB, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            Do While Not lrs.EOF
                Dim row(columns.Length - 1) As String
                For i As Integer = 0 To columns.Length - 1
                    row(i) = lrs.Fields(columns(i)).Value & ""
                Next
                rows.Add(row)
                lrs.MoveNext()
            Loop
            lrs.Close()
        Finally
            lcnDB.Close()
        End Try
        Return rows
    End Function

    ''' <summary>Topic detail (note text or template data) by the detail's topic code.</summary>
    Friend Function ReadDetails() As Dictionary(Of String, String)
        Dim details As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each row As String() In ReadRows("SELECT TopicCode, Detail FROM TopicDetail;", "TopicCode", "Detail")
            details(row(0).Trim) = row(1)
        Next
        Return details
    End Function

    ''' <summary>The stored detail of one topic, or "" when it has none.</summary>
    Friend Function DetailOf(ByVal details As Dictionary(Of String, String), ByVal topicCode As String) As String
        Dim detail As String = ""
        If Not details.TryGetValue(HelpLinks.GetLinkCode(topicCode), detail) Then details.TryGetValue(topicCode, detail)
        Return If(detail, "")
    End Function

    Friend Function IsRtf(ByVal detail As String) As Boolean
        Return detail.TrimStart().StartsWith("{\rtf")
    End Function

    ''' <summary>
    ''' The field values of a template topic's detail, stored as &lt;name reversed&gt;value&lt;/name
    ''' reversed&gt; per field: TemplateID stays empty, RevField is the stored tag, NormalField the
    ''' field name; the values come in the same order.
    ''' </summary>
    Friend Function TemplateFieldsOf(ByVal detail As String, ByVal values As List(Of String)) As List(Of TemplateDataTypes.TemplateFields)
        Dim fields As New List(Of TemplateDataTypes.TemplateFields)
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(detail, "<([^<>/\s]+)>(.*?)</\1>", System.Text.RegularExpressions.RegexOptions.Singleline)
            Dim f As New TemplateDataTypes.TemplateFields
            f.TemplateID = ""
            f.RevField = m.Groups(1).Value
            f.NormalField = StrReverse(f.RevField)
            fields.Add(f)
            values.Add(System.Web.HttpUtility.HtmlDecode(m.Groups(2).Value))
        Next
        Return fields
    End Function

    ''' <summary>
    ''' The readable text of a detail: RTF through a RichTextBox, template field values as
    ''' "name: value" lines, other markup without its tags.
    ''' </summary>
    Friend Function PlainText(ByVal detail As String) As String
        Dim values As New List(Of String)
        Dim fields As List(Of TemplateDataTypes.TemplateFields) = If(IsRtf(detail), Nothing, TemplateFieldsOf(detail, values))
        If fields IsNot Nothing AndAlso fields.Count > 0 Then
            Dim sb As New System.Text.StringBuilder
            For i As Integer = 0 To fields.Count - 1
                sb.AppendLine(fields(i).NormalField & ": " & values(i))
            Next
            Return sb.ToString
        End If
        If IsRtf(detail) Then
            Using rtb As New RichTextBox
                Try
                    rtb.Rtf = detail
                    Return rtb.Text
                Catch
                    Return detail
                End Try
            End Using
        ElseIf detail.Contains("<") Then
            Return System.Web.HttpUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Replace(detail, "<[^>]*>", " "))
        End If
        Return detail
    End Function

    ''' <summary>The detail as RTF: RTF as stored, anything else as its plain text.</summary>
    Friend Function RtfOf(ByVal detail As String) As String
        If IsRtf(detail) Then Return detail
        Using rtb As New RichTextBox
            rtb.Text = PlainText(detail)
            Return rtb.Rtf
        End Using
    End Function

    ''' <summary>
    ''' One entry per template topic content: link code, title (of the first topic showing it),
    ''' template ID and detail, in title order.
    ''' </summary>
    Friend Function ReadTemplateTopics() As List(Of String())
        Dim titles As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
        For Each row As String() In ReadRows("SELECT TopicCode, Title FROM Topics ORDER BY Title;", "TopicCode", "Title")
            If Not titles.ContainsKey(HelpLinks.GetLinkCode(row(0))) Then titles(HelpLinks.GetLinkCode(row(0))) = row
        Next
        Dim topics As New List(Of String())
        For Each row As String() In ReadRows("SELECT TopicCode, Detail, TemplateID FROM TopicDetail;", "TopicCode", "Detail", "TemplateID")
            Dim topic As String() = Nothing
            If row(2).Trim <> "" AndAlso titles.TryGetValue(row(0).Trim, topic) Then topics.Add(New String() {topic(0), topic(1), row(2).Trim, row(1)})
        Next
        Return topics.OrderBy(Function(t) t(1), StringComparer.CurrentCultureIgnoreCase).ToList
    End Function

    ''' <summary>
    ''' The names of the templates by template ID, from the pad's template list, then the built-in
    ''' templates' titles; an ID used by a topic but missing from both is named by the ID itself.
    ''' </summary>
    Friend Function TemplateNames(ByVal templateTopics As List(Of String())) As Dictionary(Of String, String)
        Dim config As New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.User_UserPreferences, Base.lstrDBID)
        Dim names As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For j As Integer = 0 To CInt(Val(config.GetValue("ItemCount", "0")))
            Dim id As String = config.GetValue("ID" & j, "").Trim
            Dim name As String = config.GetValue("Name" & j, "")
            If id <> "" AndAlso name <> "" Then names(id) = name
        Next
        Dim forms() As IPTemplates._main.resources = Nothing
        Call New IPTemplates._main().HTMLForms(forms)
        For Each r As IPTemplates._main.resources In forms
            If Not names.ContainsKey(r.ID) Then names(r.ID) = r.Title
        Next
        For Each t As String() In templateTopics
            If Not names.ContainsKey(t(2)) Then names(t(2)) = t(2)
        Next
        Return names
    End Function

    ''' <summary>
    ''' Fills a template list with the names of the templates that at least one topic uses (in the
    ''' order their topics come), and ids with their template IDs in the same order. Returns the
    ''' template topics (ReadTemplateTopics). The list's selection is left to the caller.
    ''' </summary>
    Friend Function FillTemplateList(ByVal list As ComboBox, ByVal ids As List(Of String)) As List(Of String())
        Dim topics As List(Of String()) = ReadTemplateTopics()
        Dim names As Dictionary(Of String, String) = TemplateNames(topics)
        For Each id As String In topics.Select(Function(t) t(2)).Distinct(StringComparer.OrdinalIgnoreCase)
            ids.Add(id)
            list.Items.Add(names(id))
        Next
        Return topics
    End Function

    ''' <summary>The template topics (ReadTemplateTopics) filled in from the template with this ID.</summary>
    Friend Function TopicsOfTemplate(ByVal topics As List(Of String()), ByVal templateID As String) As IEnumerable(Of String())
        Return topics.Where(Function(t) String.Equals(t(2), templateID, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>Copies the nodes of a tree (text, code tag, icon, children) into another.</summary>
    Friend Sub CopyTree(ByVal source As TreeView, ByVal target As TreeView)
        target.Nodes.Clear()
        If source Is Nothing Then Exit Sub
        For Each n As TreeNode In source.Nodes
            target.Nodes.Add(CType(n.Clone(), TreeNode))
        Next
    End Sub

    ''' <summary>The node whose tag is the topic code, searched depth first; Nothing if none.</summary>
    Friend Function FindNodeByCode(ByVal nodes As TreeNodeCollection, ByVal topicCode As String) As TreeNode
        For Each n As TreeNode In nodes
            If CStr(n.Tag) = topicCode Then Return n
            Dim found As TreeNode = FindNodeByCode(n.Nodes, topicCode)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

End Module
