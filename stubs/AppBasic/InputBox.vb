' Stand-in for AppBasic's InputBox: a small dialog asking for one line of text.
Public Class InputBox
    Inherits Form

    Private ReadOnly mPrompt As New Label
    Private ReadOnly mAnswer As New TextBox
    Private ReadOnly mOK As New Button
    Private ReadOnly mCancel As New Button

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False
        MaximizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(360, 110)
        mPrompt.SetBounds(10, 10, 340, 36)
        mAnswer.SetBounds(10, 48, 340, 20)
        mOK.SetBounds(194, 78, 75, 23)
        mCancel.SetBounds(275, 78, 75, 23)
        mOK.Text = GetText("StandText_OK")
        mCancel.Text = GetText("StandText_Cancel")
        mOK.DialogResult = DialogResult.OK
        mCancel.DialogResult = DialogResult.Cancel
        AcceptButton = mOK
        CancelButton = mCancel
        Controls.AddRange(New Control() {mPrompt, mAnswer, mOK, mCancel})
    End Sub

    ''' <summary>Asks with prompt under the caption title, starting from defaultText; "" when cancelled.</summary>
    Public Function Display(ByVal prompt As String, ByVal title As String, ByVal defaultText As String) As String
        mPrompt.Text = prompt
        Text = title
        mAnswer.Text = defaultText
        mAnswer.SelectAll()
        If ShowDialog() <> DialogResult.OK Then Return ""
        Return mAnswer.Text
    End Function

End Class
