''' <summary>
''' Branch properties: shows a topic's title, code and icon; OK stores a changed title or icon in
''' the pad (the caller then reloads the tree).
''' </summary>
Friend Class branchprops
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Key of the Topics row the UPDATE writes; shown only, never edited here.
    ''' </summary>
    Friend TopicCode As String = ""
    ''' <summary>
    ''' Set before showing; after a saved change it holds the new trimmed title for the caller to
    ''' read.
    ''' </summary>
    Friend BranchTitle As String = ""
    ''' <summary>
    ''' Index into the image list; a value outside the list leaves no icon selected.
    ''' </summary>
    Friend IconIndex As Integer = 0

    Private ReadOnly _titleBox As New TextBox
    Private ReadOnly _codeBox As New TextBox
    Private ReadOnly _iconList As New ListView

    Friend Sub New(ByVal icons As ImageList)
        Me.Text = "Branch Properties"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 330)

        Dim lblTitle As New Label With {.Text = "Title:", .Location = New Point(10, 14), .AutoSize = True}
        _titleBox.SetBounds(80, 10, 270, 20)
        Dim lblCode As New Label With {.Text = "Code:", .Location = New Point(10, 42), .AutoSize = True}
        _codeBox.SetBounds(80, 38, 270, 20)
        ' Read-only because the code is the key used in the UPDATE's WHERE clause.
        _codeBox.ReadOnly = True
        Dim lblIcon As New Label With {.Text = "Icon:", .Location = New Point(10, 70), .AutoSize = True}
        _iconList.SetBounds(10, 88, 340, 200)
        _iconList.View = View.SmallIcon
        _iconList.MultiSelect = False
        ' Keeps the chosen icon highlighted while focus is in the title box.
        _iconList.HideSelection = False
        _iconList.SmallImageList = icons
        If icons IsNot Nothing Then
            For i As Integer = 0 To icons.Images.Count - 1
                ' Each item's position equals its image index, so SelectedIndices(0) in SaveClick
                ' is the icon index itself.
                _iconList.Items.Add(New ListViewItem(CStr(i), i))
            Next
        End If

        Dim cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
        cmdOK.SetBounds(190, 298, 75, 24)
        ' The handler runs before the form closes with OK, which lets SaveClick cancel the close.
        AddHandler cmdOK.Click, AddressOf SaveClick
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(275, 298, 75, 24)
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {lblTitle, _titleBox, lblCode, _codeBox, lblIcon, _iconList, cmdOK, cmdCancel})
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Filled here rather than in New because the caller sets the fields after construction and
        ' before showing.
        _titleBox.Text = BranchTitle
        _codeBox.Text = TopicCode
        If IconIndex >= 0 AndAlso IconIndex < _iconList.Items.Count Then
            _iconList.Items(IconIndex).Selected = True
            ' Scrolls the list so the current icon is in view.
            _iconList.EnsureVisible(IconIndex)
        End If
    End Sub

    ''' <summary>
    ''' Checks the title like a new branch (not blank, no "~") and writes title and icon with
    ''' parameters. The dialog stays open when the title is refused.
    ''' </summary>
    Private Sub SaveClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim lstrTitle As String = _titleBox.Text.Trim
        If lstrTitle = "" OrElse lstrTitle.Contains("~") Then
            MessageBox.Show("The title must not be empty or contain ""~"".", Base.gProgName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Resetting DialogResult to None keeps the form open after the OK click.
            Me.DialogResult = DialogResult.None
            Exit Sub
        End If
        Dim lintIcon As Integer = IconIndex
        ' With nothing selected (a click on empty space clears the selection), the old icon is
        ' kept.
        If _iconList.SelectedIndices.Count > 0 Then lintIcon = _iconList.SelectedIndices(0)
        ' Nothing changed, so the pad is not opened; the dialog still closes with OK.
        If lstrTitle = BranchTitle AndAlso lintIcon = IconIndex Then Exit Sub

        ' A connection is opened for each save and closed in the Finally block even when the
        ' UPDATE throws.
        Dim lcnDB As ADODB.Connection = DialogPadData.OpenPad()
        Try
            ' Values bind to the ? markers in order (title, icon as text, code), so quotes in the
            ' title need no escaping.
            HelpLinks.ExecuteWithValues(lcnDB, "UPDATE Topics SET Title = ?, ImgIdx = ? WHERE TopicCode = ?;", lstrTitle, CStr(lintIcon), TopicCode)
        Finally
            lcnDB.Close()
        End Try
        ' Reached only after a successful write; on an exception the fields keep their old values.
        BranchTitle = lstrTitle
        IconIndex = lintIcon
    End Sub

End Class
