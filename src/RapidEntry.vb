''' <summary>
''' Rapid entry: adds several topics in one go, one per line typed, under ParentID at level
''' DepthRank, each a new topic of the template TemplateID. The pad refreshes its tree afterwards.
''' </summary>
Friend Class RapidEntry
    Inherits System.Windows.Forms.Form

    Friend ParentID As String = ""
    Friend DepthRank As Integer = 1
    Friend TemplateID As String = ""

    Private ReadOnly _titles As New TextBox

    Friend Sub New()
        Me.Text = "Rapid Entry"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 300)
        Dim lblTitles As New Label With {.Text = "Titles of the new topics, one per line:", .Location = New Point(10, 10), .AutoSize = True}
        _titles.SetBounds(10, 30, 340, 226)
        _titles.Multiline = True
        _titles.AcceptsReturn = True
        _titles.ScrollBars = ScrollBars.Vertical
        Dim cmdAdd As New Button With {.Text = "Add"}
        cmdAdd.SetBounds(190, 266, 75, 24)
        AddHandler cmdAdd.Click, AddressOf AddClick
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(275, 266, 75, 24)
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {lblTitles, _titles, cmdAdd, cmdCancel})
    End Sub

    ''' <summary>
    ''' Each non-blank line becomes a topic placed after the parent's existing children (SeqNum steps
    ''' of the move increment). A title with "~" is refused, as for any new branch.
    ''' </summary>
    Private Sub AddClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim titles As List(Of String) = _titles.Lines.Select(Function(l) l.Trim).Where(Function(l) l <> "").ToList
        If titles.Any(Function(t) t.Contains("~")) Then
            MessageBox.Show(Me, "A title must not contain ""~"".", Base.gProgName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim lintStep As Integer = Math.Max(1, Base.gintMoveBranchIncr)
        Dim lintSeqNum As Integer = lintStep * HelpLinks.CountChildren(ParentID)
        For Each lstrTitle As String In titles
            Dim lstrCode As String = HelpLinks.GetNextTopicPrefix() & "T" & AppBasic.strman.FormatNumberGet(HelpLinks.GetLastTopicNumber() + 1, "0000000")
            Dim lstrLockingFlag As String = ""
            lintSeqNum += lintStep
            HelpLinks.AddNewTopic(DepthRank, lstrTitle, lstrCode, ParentID, "", 0, TemplateID, lstrLockingFlag, lintSeqNum, "Default")
        Next
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
