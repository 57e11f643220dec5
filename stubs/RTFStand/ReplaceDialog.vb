' Stand-in for RTFStand.ReplaceDialog (outside library): the modeless find and replace window of a
' rich text box - find next (wrapping round), replace the found text, replace all.
Public Class ReplaceDialog
    Inherits HelpedDialog

    Private ReadOnly mBox As RichTextBox
    Friend txtFind As TextBox
    Friend txtReplace As TextBox
    Friend chkMatchCase As CheckBox
    Friend chkWholeWord As CheckBox
    Friend lblStatus As Label

    Public Sub New(ByVal box As RichTextBox, ByVal title As String)
        MyBase.New(420, 150)
        mBox = box
        Me.Text = title
        AddControl(Of Label)("lblFind", "Find what:", 10, 13, 80, 18)
        txtFind = AddControl(Of TextBox)("txtFind", box.SelectedText, 90, 10, 230, 20)
        AddControl(Of Label)("lblReplace", "Replace with:", 10, 43, 80, 18)
        txtReplace = AddControl(Of TextBox)("txtReplace", "", 90, 40, 230, 20)
        chkMatchCase = AddControl(Of CheckBox)("chkMatchCase", "Match case", 10, 72, 150, 20)
        chkWholeWord = AddControl(Of CheckBox)("chkWholeWord", "Whole words only", 10, 94, 150, 20)
        lblStatus = AddControl(Of Label)("lblStatus", "", 10, 122, 310, 18)
        Dim findNext As Button = AddButton("btnFindNext", "Find Next", 330, 8)
        AddHandler findNext.Click, AddressOf OnFindNext
        AddHandler AddButton("btnReplace", "Replace", 330, 38).Click, AddressOf OnReplace
        AddHandler AddButton("btnReplaceAll", "Replace All", 330, 68).Click, AddressOf OnReplaceAll
        Me.CancelButton = AddButton("btnClose", "Close", 330, 98)
        AddHandler CType(Me.CancelButton, Button).Click, Sub() Me.Close()
        Me.AcceptButton = findNext
    End Sub

    ' Position of the next match at or after start in the box's text, or -1.
    Private Function FindFrom(ByVal start As Integer) As Integer
        Dim what As String = txtFind.Text
        Dim text As String = mBox.Text
        Dim cmp As StringComparison = If(chkMatchCase.Checked, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
        If what = "" Then Return -1
        Dim i As Integer = If(start > text.Length, -1, text.IndexOf(what, start, cmp))
        Do While i >= 0 AndAlso chkWholeWord.Checked
            Dim e As Integer = i + what.Length
            If (i = 0 OrElse Not IsWordChar(text(i - 1))) AndAlso (e = text.Length OrElse Not IsWordChar(text(e))) Then Exit Do
            i = If(i + 1 > text.Length, -1, text.IndexOf(what, i + 1, cmp))
        Loop
        Return i
    End Function

    Private Shared Function IsWordChar(ByVal c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c
    End Function

    ' Selects the next match after the selection, wrapping round to the start once.
    Public Function FindNext() As Boolean
        Dim i As Integer = FindFrom(mBox.SelectionStart + mBox.SelectionLength)
        If i < 0 Then i = FindFrom(0)
        If i < 0 Then
            lblStatus.Text = "'" & txtFind.Text & "' was not found."
            Return False
        End If
        lblStatus.Text = ""
        mBox.Select(i, txtFind.Text.Length)
        mBox.ScrollToCaret()
        Return True
    End Function

    ' Replaces the selection when it is a match, then finds the next one.
    Public Sub Replace()
        If mBox.SelectionLength > 0 AndAlso FindFrom(mBox.SelectionStart) = mBox.SelectionStart AndAlso mBox.SelectionLength = txtFind.Text.Length Then
            mBox.SelectedText = txtReplace.Text
        End If
        FindNext()
    End Sub

    ' Replaces every match from the start of the text; returns how many were replaced.
    Public Function ReplaceAll() As Integer
        Dim n As Integer
        Dim i As Integer = FindFrom(0)
        Do While i >= 0
            mBox.Select(i, txtFind.Text.Length)
            mBox.SelectedText = txtReplace.Text
            n += 1
            i = FindFrom(i + txtReplace.Text.Length)
        Loop
        lblStatus.Text = n & " replacement(s) made."
        Return n
    End Function

    Private Sub OnFindNext(ByVal sender As Object, ByVal e As EventArgs)
        FindNext()
    End Sub

    Private Sub OnReplace(ByVal sender As Object, ByVal e As EventArgs)
        Replace()
    End Sub

    Private Sub OnReplaceAll(ByVal sender As Object, ByVal e As EventArgs)
        ReplaceAll()
    End Sub
End Class
