''' <summary>
''' Template search: finds the topics filled in from a template whose field (or any field) holds
''' the text searched for, and moves the pad's tree to the chosen one, which loads it.
''' </summary>
Friend Class TemplateSearch
    Inherits System.Windows.Forms.Form

    Friend frmForm As PadForm
    ''' <summary>
    ''' This is the tree that GoToClick selects the topic in. It must be set before Go To is used.
    ''' </summary>
    Friend PadTree As TreeView
    Private _viewMode As PadForm.PadLayout

    Private ReadOnly _templateList As New ComboBox
    Private ReadOnly _fieldList As New ComboBox
    Private ReadOnly _valueBox As New TextBox
    Private WithEvents _results As New ListBox
    ''' <summary>
    ''' These rows are loaded once in OnLoad. Here t(0) is the topic code, t(1) the title and t(3)
    ''' the field data.
    ''' </summary>
    Private _topics As List(Of String())
    Private ReadOnly _templateIDs As New List(Of String)
    ''' <summary>
    ''' This list runs parallel to _results.Items: entry i is the code of result line i. The "(no
    ''' topic found)" line has no entry here.
    ''' </summary>
    Private ReadOnly _resultCodes As New List(Of String)

    Friend Sub New()
        Me.Text = "Find Template Topic"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(400, 330)
        Dim lblTemplate As New Label With {.Text = "Template:", .Location = New Point(10, 14), .AutoSize = True}
        _templateList.SetBounds(80, 10, 310, 21)
        _templateList.DropDownStyle = ComboBoxStyle.DropDownList
        AddHandler _templateList.SelectedIndexChanged, AddressOf TemplateChanged
        Dim lblField As New Label With {.Text = "Field:", .Location = New Point(10, 42), .AutoSize = True}
        _fieldList.SetBounds(80, 38, 310, 21)
        _fieldList.DropDownStyle = ComboBoxStyle.DropDownList
        Dim lblValue As New Label With {.Text = "Contains:", .Location = New Point(10, 70), .AutoSize = True}
        _valueBox.SetBounds(80, 66, 225, 20)
        Dim cmdSearch As New Button With {.Text = "Search"}
        cmdSearch.SetBounds(315, 64, 75, 24)
        AddHandler cmdSearch.Click, AddressOf SearchClick
        _results.SetBounds(10, 98, 380, 186)
        Dim cmdGoTo As New Button With {.Text = "Go To"}
        cmdGoTo.SetBounds(230, 296, 75, 24)
        AddHandler cmdGoTo.Click, AddressOf GoToClick
        Dim cmdClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel}
        cmdClose.SetBounds(315, 296, 75, 24)
        ' Enter runs Search, not Go To.
        Me.AcceptButton = cmdSearch
        Me.CancelButton = cmdClose
        Me.Controls.AddRange(New Control() {lblTemplate, _templateList, lblField, _fieldList, lblValue, _valueBox, cmdSearch, _results, cmdGoTo, cmdClose})
    End Sub

    ''' <summary>The pad's view when the dialog opened; the chosen topic is selected in it.</summary>
    Friend Sub SetViewMode(ByVal viewMode As PadForm.PadLayout)
        _viewMode = viewMode
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' _topics must be filled before the first selection, because that selection triggers
        ' TemplateChanged.
        _topics = DialogPadData.FillTemplateList(_templateList, _templateIDs)
        ' Selecting runs TemplateChanged, which reads _topics.
        If _templateList.Items.Count > 0 Then _templateList.SelectedIndex = 0
    End Sub

    Private Function SelectedTopics() As IEnumerable(Of String())
        ' This needs a selected template (SelectedIndex of 0 or more). TemplateChanged runs only
        ' after a selection, and SearchClick checks for one first.
        Return DialogPadData.TopicsOfTemplate(_topics, _templateIDs(_templateList.SelectedIndex))
    End Function

    ''' <summary>The fields offered are those the template's topics have, after "(any field)".</summary>
    Private Sub TemplateChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The list is rebuilt on every template change, so the field choice resets to "(any
        ' field)" at index 0.
        _fieldList.Items.Clear()
        _fieldList.Items.Add("(any field)")
        For Each t As String() In SelectedTopics()
            ' Only the field names are needed here, so the values list is thrown away.
            For Each f As TemplateDataTypes.TemplateFields In DialogPadData.TemplateFieldsOf(t(3), New List(Of String))
                ' A field name shared by several topics is listed once, in the order it is first
                ' met.
                If Not _fieldList.Items.Contains(f.NormalField) Then _fieldList.Items.Add(f.NormalField)
            Next
        Next
        _fieldList.SelectedIndex = 0
    End Sub

    Private Sub SearchClick(ByVal sender As Object, ByVal e As EventArgs)
        _results.Items.Clear()
        _resultCodes.Clear()
        If _templateList.SelectedIndex < 0 Then Exit Sub
        ' An empty search text matches every value, because IndexOf of "" returns 0. So every
        ' topic that has a field to test is listed.
        Dim lstrText As String = _valueBox.Text.Trim
        For Each t As String() In SelectedTopics()
            Dim values As New List(Of String)
            Dim fields As List(Of TemplateDataTypes.TemplateFields) = DialogPadData.TemplateFieldsOf(t(3), values)
            For i As Integer = 0 To fields.Count - 1
                ' Index 0 is "(any field)". Any higher index restricts the search to that field
                ' name.
                If _fieldList.SelectedIndex > 0 AndAlso fields(i).NormalField <> CStr(_fieldList.SelectedItem) Then Continue For
                ' This is a case-insensitive substring match in the current culture. For example,
                ' "ann" matches "Joanna".
                If values(i).IndexOf(lstrText, StringComparison.CurrentCultureIgnoreCase) < 0 Then Continue For
                _results.Items.Add(t(1) & " - " & fields(i).NormalField & ": " & values(i))
                _resultCodes.Add(t(0))
                ' Only the first matching field of a topic is shown. Each topic is listed once,
                ' which keeps _resultCodes in step with the list.
                Exit For
            Next
        Next
        ' The placeholder is added without a code, so _resultCodes stays empty.
        If _results.Items.Count = 0 Then _results.Items.Add("(no topic found)")
    End Sub

    Private Sub ResultDoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles _results.DoubleClick
        ' A double click does the same as Go To.
        GoToClick(sender, e)
    End Sub

    ''' <summary>Selecting the topic's node in the pad's tree loads the topic there.</summary>
    Private Sub GoToClick(ByVal sender As Object, ByVal e As EventArgs)
        ' This rejects the case where nothing is selected. It also rejects the placeholder line,
        ' whose index 0 is not below an empty _resultCodes count.
        If _results.SelectedIndex < 0 OrElse _results.SelectedIndex >= _resultCodes.Count Then Exit Sub
        HelpLinks.SelectTopicNode(_resultCodes(_results.SelectedIndex), PadTree, PadForm.PadLayout.Normal)
        ' The dialog closes with OK only after a topic has been selected in the tree.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
